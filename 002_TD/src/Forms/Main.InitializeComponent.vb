Namespace Forms

    Partial Public Class Main
        Inherits System.Windows.Forms.Form

#Region "Method Region"

#Region "Windows Form Designer generated code"

        ''' <summary>
        ''' Builds the window, creates the Sequence that InitializeComponent leaves out, and hooks the handlers
        ''' that carry no Handles clause.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
            ' Created after InitializeComponent so that the components container already exists;
            ' handing it that container means the Dispose override disposes the Sequence along
            ' with the form.
            Sequence = New FW.Forms.Controls.Sequence(components)
            ' Mono takes a context-menu shortcut only from an item added with its shortcut already set.
            For Each strip As ToolStrip In {ctxTweets, ctxTweets_Groups.DropDown}
                ' ToArray takes a copy first, because Clear on the next line empties the live
                ' collection that the items would otherwise be read from.
                Dim items = strip.Items.Cast(Of ToolStripItem)().ToArray()
                strip.Items.Clear() : strip.Items.AddRange(items)
            Next
            ' These run once per form instance, so a second AddHandler for the same event would
            ' make its handler run twice.
            AddHandler Load, AddressOf Main_Load
            AddHandler KeyUp, AddressOf Main_KeyUp
            AddHandler FormClosing, AddressOf Main_FormClosing
            AddHandler mnuSearch.Click, AddressOf mnuSearch_Click
        End Sub

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
            Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
            Me.StatusStrip = New System.Windows.Forms.StatusStrip()
            Me.tssGeneral = New System.Windows.Forms.ToolStripStatusLabel()
            Me.tssPendingArchiveSave = New System.Windows.Forms.ToolStripStatusLabel()
            Me.tssPendingQueueSave = New System.Windows.Forms.ToolStripStatusLabel()
            Me.tssQueue = New System.Windows.Forms.ToolStripStatusLabel()
            Me.tssLiveMonitor = New System.Windows.Forms.ToolStripStatusLabel()
            Me.tssServiceStatus = New System.Windows.Forms.ToolStripStatusLabel()
            Me.SplitContainer = New System.Windows.Forms.SplitContainer()
            Me.panelFilteringNoTweets = New System.Windows.Forms.Panel()
            Me.lvwFiltering = New FW.Forms.Controls.ListView()
            Me.lvwFiltering_Filter = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
            Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
            Me.tbrFilter = New System.Windows.Forms.ToolStrip()
            Me.tbrFilter_Custom = New System.Windows.Forms.ToolStripButton()
            Me.tbrFilter_Reset = New System.Windows.Forms.ToolStripButton()
            Me.picNoFiltersApplied = New System.Windows.Forms.PictureBox()
            Me.ctxTweets = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.ctxTweets_ViewDetails = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxTweets_ViewOnTwitterSite = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxTweets_Separator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.ctxTweets_Groups = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxTweets_Groups_CollapseAll = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxTweets_Groups_ExpandAll = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxTweets_Separator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ctxTweets_Purge = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxTweets_AddRemoveDeletionQueue = New System.Windows.Forms.ToolStripMenuItem()
            Me.graNoFiltersApplied = New FW.Forms.Controls.GradientPanel()
            Me.lvwTweets = New BrightIdeasSoftware.FastObjectListView()
            Me.lvwTweets_Number = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
            Me.lvwTweets_Text = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
            Me.lvwTweets_Score = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
            Me.lvwTweets_Replies = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
            Me.lvwTweets_Retweets = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
            Me.lvwTweets_Likes = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
            Me.lvwTweets_TimeStamp = CType(New BrightIdeasSoftware.OLVColumn(), BrightIdeasSoftware.OLVColumn)
            Me.tbrTweets = New System.Windows.Forms.ToolStrip()
            Me.tbrTweets_AddCheckmarkedToDeletionQueue = New System.Windows.Forms.ToolStripButton()
            Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
            Me.tbrTweets_TweetScore = New System.Windows.Forms.ToolStripSplitButton()
            Me.tbrTweets_TweetScore_ClearScoresBeforeRunning = New System.Windows.Forms.ToolStripMenuItem()
            Me.tbrTweets_TweetScore_HideUnscoredMatches = New System.Windows.Forms.ToolStripMenuItem()
            Me.tbrTweets_TweetScore_HideUnscoredMatches_Separator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.tbrTweets_TweetScore_ViewMatchedResults = New System.Windows.Forms.ToolStripMenuItem()
            Me.tbrTweets_TweetScore_HideUnscoredMatches_Separator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.tbrTweets_User = New System.Windows.Forms.ToolStripLabel()
            Me.tbrTweets_BackToNormalView = New System.Windows.Forms.ToolStripButton()
            Me.MenuStrip = New System.Windows.Forms.MenuStrip()
            Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuFile_BackupRestore = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuFile_Separator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.mnuFile_ExportShownAs = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuFile_ExportShownAs_CSV = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuFile_ExportShownAs_TSV = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuFile_Separator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.mnuFile_Exit = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTools_TweetScore = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTools_Ebooks = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.mnuTools_Options = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTwitter = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTwitter_Login = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTwitter_PurgeCredentials = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTwitter_Separator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.mnuTwitter_UserInformation = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTwitter_Separator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.mnuTwitter_ImportData = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTwitter_ImportViaTwitter = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuTwitter_Separator3 = New System.Windows.Forms.ToolStripSeparator()
            Me.mnuTwitter_MonitorTweetsFromTwitter = New System.Windows.Forms.ToolStripMenuItem()
            Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuView_RateLimit = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuView_Statistics = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuView_Separator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.mnuView_Queue = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuView_Log = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp_Online = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp_Online_TwitterDelitter = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp_Online_SubReddit = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp_Online_TwitterDelitterEbooks = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp_Online_TaskTracker = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp_Online_Separator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.mnuHelp_Online_Changelog = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp_Online_Separator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.mnuHelp_Online_Twitter = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp_Separator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ctxHelp_Documentation = New System.Windows.Forms.ToolStripMenuItem()
            Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
            Me.ctxHelp_CheckForUpdate = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuHelp_About = New System.Windows.Forms.ToolStripMenuItem()
            Me.mnuSearch = New System.Windows.Forms.ToolStripComboBox()
            Me.tmrLoadTweets = New System.Windows.Forms.Timer(Me.components)
            Me.tmrClickToStart = New System.Windows.Forms.Timer(Me.components)
            Me.tmrRegisteredPluginVersionCheck = New System.Windows.Forms.Timer(Me.components)
            Me.tmrAutoLogin = New System.Windows.Forms.Timer(Me.components)
            Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
            Me.ctxSystray = New System.Windows.Forms.ContextMenuStrip(Me.components)
            Me.ctxSystray_ToggleWindow = New System.Windows.Forms.ToolStripMenuItem()
            Me.ctxSystray_Separator1 = New System.Windows.Forms.ToolStripSeparator()
            Me.ctxSystray_Exit = New System.Windows.Forms.ToolStripMenuItem()
            Me.tmrMinimiseOnStartup = New System.Windows.Forms.Timer(Me.components)
            Me.SystemMenu = New FW.Forms.Controls.SystemMenu(Me.components)
            Me.pulseSearchText = New FW.Forms.Components.Pulse(Me.components)
            Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
            Me.ToolStripContainer1.ContentPanel.SuspendLayout()
            Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
            Me.ToolStripContainer1.SuspendLayout()
            Me.StatusStrip.SuspendLayout()
            CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SplitContainer.Panel1.SuspendLayout()
            Me.SplitContainer.Panel2.SuspendLayout()
            Me.SplitContainer.SuspendLayout()
            Me.tbrFilter.SuspendLayout()
            CType(Me.picNoFiltersApplied, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.ctxTweets.SuspendLayout()
            CType(Me.lvwTweets, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.tbrTweets.SuspendLayout()
            Me.MenuStrip.SuspendLayout()
            Me.ctxSystray.SuspendLayout()
            Me.SuspendLayout()
            '
            'ToolStripContainer1
            '
            '
            'ToolStripContainer1.BottomToolStripPanel
            '
            Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip)
            '
            'ToolStripContainer1.ContentPanel
            '
            Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.SplitContainer)
            Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(784, 397)
            Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
            Me.ToolStripContainer1.Name = "ToolStripContainer1"
            Me.ToolStripContainer1.Size = New System.Drawing.Size(784, 449)
            Me.ToolStripContainer1.TabIndex = 0
            Me.ToolStripContainer1.Text = "ToolStripContainer1"
            '
            'ToolStripContainer1.TopToolStripPanel
            '
            Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip)
            '
            'StatusStrip
            '
            Me.StatusStrip.Dock = System.Windows.Forms.DockStyle.None
            Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssGeneral, Me.tssPendingArchiveSave, Me.tssPendingQueueSave, Me.tssQueue, Me.tssLiveMonitor, Me.tssServiceStatus})
            Me.StatusStrip.Location = New System.Drawing.Point(0, 0)
            Me.StatusStrip.Name = "StatusStrip"
            Me.StatusStrip.ShowItemToolTips = True
            Me.StatusStrip.Size = New System.Drawing.Size(784, 25)
            Me.StatusStrip.TabIndex = 0
            '
            'tssGeneral
            '
            Me.tssGeneral.Image = My.Resources.Resources.about
            Me.tssGeneral.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.tssGeneral.Margin = New System.Windows.Forms.Padding(3, 3, 0, 2)
            Me.tssGeneral.Name = "tssGeneral"
            Me.tssGeneral.Size = New System.Drawing.Size(551, 20)
            Me.tssGeneral.Spring = True
            Me.tssGeneral.Text = "Welcome to Twitter Delitter..."
            Me.tssGeneral.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            'tssPendingArchiveSave
            '
            Me.tssPendingArchiveSave.AutoToolTip = True
            Me.tssPendingArchiveSave.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
            Me.tssPendingArchiveSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.tssPendingArchiveSave.Image = My.Resources.Resources._16_TwitterBird_floppy_disk
            Me.tssPendingArchiveSave.Name = "tssPendingArchiveSave"
            Me.tssPendingArchiveSave.Padding = New System.Windows.Forms.Padding(0, 0, 12, 0)
            Me.tssPendingArchiveSave.Size = New System.Drawing.Size(28, 20)
            Me.tssPendingArchiveSave.ToolTipText = "There is a pending Tweet Archive save..."
            Me.tssPendingArchiveSave.Visible = False
            '
            'tssPendingQueueSave
            '
            Me.tssPendingQueueSave.AutoToolTip = True
            Me.tssPendingQueueSave.BorderStyle = System.Windows.Forms.Border3DStyle.Etched
            Me.tssPendingQueueSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.tssPendingQueueSave.Image = My.Resources.Resources.list_bullets_floppy_disk
            Me.tssPendingQueueSave.Name = "tssPendingQueueSave"
            Me.tssPendingQueueSave.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
            Me.tssPendingQueueSave.Size = New System.Drawing.Size(26, 20)
            Me.tssPendingQueueSave.ToolTipText = "There is a pending Deletion Queue save..."
            Me.tssPendingQueueSave.Visible = False
            '
            'tssQueue
            '
            Me.tssQueue.AutoToolTip = True
            Me.tssQueue.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
            Me.tssQueue.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
            Me.tssQueue.Image = My.Resources.Resources.list_bullets
            Me.tssQueue.IsLink = True
            Me.tssQueue.Margin = New System.Windows.Forms.Padding(4, 3, 0, 2)
            Me.tssQueue.Name = "tssQueue"
            Me.tssQueue.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
            Me.tssQueue.Size = New System.Drawing.Size(86, 20)
            Me.tssQueue.Text = "Queued: 0"
            Me.tssQueue.ToolTipText = "View the tweets that have been queued for deletion... [Ctrl+Q]"
            '
            'tssLiveMonitor
            '
            Me.tssLiveMonitor.AutoToolTip = True
            Me.tssLiveMonitor.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
            Me.tssLiveMonitor.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
            Me.tssLiveMonitor.Image = CType(resources.GetObject("tssLiveMonitor.Image"), System.Drawing.Image)
            Me.tssLiveMonitor.Name = "tssLiveMonitor"
            Me.tssLiveMonitor.Padding = New System.Windows.Forms.Padding(7, 0, 0, 0)
            Me.tssLiveMonitor.Size = New System.Drawing.Size(27, 20)
            Me.tssLiveMonitor.ToolTipText = "Not currently monitoring Twitter.com for tweets"
            '
            'tssServiceStatus
            '
            Me.tssServiceStatus.AutoToolTip = True
            Me.tssServiceStatus.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
            Me.tssServiceStatus.BorderStyle = System.Windows.Forms.Border3DStyle.Raised
            Me.tssServiceStatus.Image = My.Resources.Resources._16_Twitter_error
            Me.tssServiceStatus.Name = "tssServiceStatus"
            Me.tssServiceStatus.Padding = New System.Windows.Forms.Padding(8, 0, 0, 0)
            Me.tssServiceStatus.Size = New System.Drawing.Size(98, 20)
            Me.tssServiceStatus.Text = "Logged Out"
            Me.tssServiceStatus.ToolTipText = "Twitter.com Connection Status"
            '
            'SplitContainer
            '
            Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
            Me.SplitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
            Me.SplitContainer.Location = New System.Drawing.Point(0, 0)
            Me.SplitContainer.Name = "SplitContainer"
            '
            'SplitContainer.Panel1
            '
            Me.SplitContainer.Panel1.Controls.Add(Me.panelFilteringNoTweets)
            Me.SplitContainer.Panel1.Controls.Add(Me.lvwFiltering)
            Me.SplitContainer.Panel1.Controls.Add(Me.tbrFilter)
            '
            'SplitContainer.Panel2
            '
            Me.SplitContainer.Panel2.Controls.Add(Me.picNoFiltersApplied)
            Me.SplitContainer.Panel2.Controls.Add(Me.graNoFiltersApplied)
            Me.SplitContainer.Panel2.Controls.Add(Me.lvwTweets)
            Me.SplitContainer.Panel2.Controls.Add(Me.tbrTweets)
            Me.SplitContainer.Size = New System.Drawing.Size(784, 397)
            Me.SplitContainer.SplitterDistance = 207
            Me.SplitContainer.TabIndex = 0
            '
            'panelFilteringNoTweets
            '
            Me.panelFilteringNoTweets.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.panelFilteringNoTweets.BackColor = System.Drawing.SystemColors.Window
            Me.panelFilteringNoTweets.Location = New System.Drawing.Point(1, 48)
            Me.panelFilteringNoTweets.Name = "panelFilteringNoTweets"
            Me.panelFilteringNoTweets.Size = New System.Drawing.Size(205, 348)
            Me.panelFilteringNoTweets.TabIndex = 0
            '
            'lvwFiltering
            '
            Me.lvwFiltering.AlternateLineColor = System.Drawing.Color.Empty
            Me.lvwFiltering.CheckBoxes = True
            Me.lvwFiltering.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwFiltering_Filter})
            Me.lvwFiltering.Dock = System.Windows.Forms.DockStyle.Fill
            Me.lvwFiltering.FullRowSelect = True
            Me.lvwFiltering.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            Me.lvwFiltering.HideSelection = False
            Me.lvwFiltering.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
            Me.lvwFiltering.Location = New System.Drawing.Point(0, 25)
            Me.lvwFiltering.Name = "lvwFiltering"
            Me.lvwFiltering.ShowItemToolTips = True
            Me.lvwFiltering.Size = New System.Drawing.Size(207, 372)
            Me.lvwFiltering.SmallImageList = Me.imlImages
            Me.lvwFiltering.TabIndex = 0
            Me.lvwFiltering.UseCompatibleStateImageBehavior = False
            Me.lvwFiltering.View = System.Windows.Forms.View.Details
            '
            'lvwFiltering_Filter
            '
            Me.lvwFiltering_Filter.Text = "Filters"
            Me.lvwFiltering_Filter.Width = 181
            '
            'imlImages
            '
            Me.imlImages.ImageStream = CType(resources.GetObject("imlImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
            Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
            Me.imlImages.Images.SetKeyName(0, "client:metrotwit")
            Me.imlImages.Images.SetKeyName(1, "client:mobileweb")
            Me.imlImages.Images.SetKeyName(2, "client:plumeforandroid")
            Me.imlImages.Images.SetKeyName(3, "client:seesmic")
            Me.imlImages.Images.SetKeyName(4, "client:seesmicdesktop")
            Me.imlImages.Images.SetKeyName(5, "client:twittersms")
            Me.imlImages.Images.SetKeyName(6, "client:twitterdelitter")
            Me.imlImages.Images.SetKeyName(7, "client:twitterwebclient")
            Me.imlImages.Images.SetKeyName(8, "client:twitterwebapp")
            Me.imlImages.Images.SetKeyName(9, "client:twitterforandroid")
            Me.imlImages.Images.SetKeyName(10, "client:worldofwarcraft")
            Me.imlImages.Images.SetKeyName(11, "client:yfrog")
            Me.imlImages.Images.SetKeyName(12, "filter:mention")
            Me.imlImages.Images.SetKeyName(13, "filter:hashtag")
            Me.imlImages.Images.SetKeyName(14, "filter:url")
            Me.imlImages.Images.SetKeyName(15, "filter:deletionqueue")
            Me.imlImages.Images.SetKeyName(16, "filter:media")
            Me.imlImages.Images.SetKeyName(17, "filter:reply")
            Me.imlImages.Images.SetKeyName(18, "filter:retweet")
            Me.imlImages.Images.SetKeyName(19, "currentyear")
            Me.imlImages.Images.SetKeyName(20, "icon:generic")
            Me.imlImages.Images.SetKeyName(21, "icon:alcohol")
            Me.imlImages.Images.SetKeyName(22, "icon:drugs")
            Me.imlImages.Images.SetKeyName(23, "icon:warning")
            Me.imlImages.Images.SetKeyName(24, "icon:gun")
            Me.imlImages.Images.SetKeyName(25, "icon:users")
            '
            'tbrFilter
            '
            Me.tbrFilter.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrFilter_Custom, Me.tbrFilter_Reset})
            Me.tbrFilter.Location = New System.Drawing.Point(0, 0)
            Me.tbrFilter.Name = "tbrFilter"
            Me.tbrFilter.Size = New System.Drawing.Size(207, 25)
            Me.tbrFilter.TabIndex = 1
            Me.tbrFilter.Text = "ToolStrip1"
            '
            'tbrFilter_Custom
            '
            Me.tbrFilter_Custom.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.tbrFilter_Custom.Image = My.Resources.Resources.funnel_preferences
            Me.tbrFilter_Custom.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrFilter_Custom.Name = "tbrFilter_Custom"
            Me.tbrFilter_Custom.Size = New System.Drawing.Size(23, 22)
            Me.tbrFilter_Custom.Text = "Custom"
            Me.tbrFilter_Custom.ToolTipText = "Use custom filtering to apply to the Tweets list"
            Me.tbrFilter_Custom.Visible = False
            '
            'tbrFilter_Reset
            '
            Me.tbrFilter_Reset.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.tbrFilter_Reset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
            Me.tbrFilter_Reset.Image = My.Resources.Resources.undo
            Me.tbrFilter_Reset.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrFilter_Reset.Name = "tbrFilter_Reset"
            Me.tbrFilter_Reset.Size = New System.Drawing.Size(23, 22)
            Me.tbrFilter_Reset.Text = "&Reset Filters"
            Me.tbrFilter_Reset.ToolTipText = "Clears all filters except for <All>"
            '
            'picNoFiltersApplied
            '
            Me.picNoFiltersApplied.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.picNoFiltersApplied.BackColor = System.Drawing.SystemColors.Window
            Me.picNoFiltersApplied.ContextMenuStrip = Me.ctxTweets
            Me.picNoFiltersApplied.Image = My.Resources.Resources.arrow_left_green
            Me.picNoFiltersApplied.Location = New System.Drawing.Point(52, 157)
            Me.picNoFiltersApplied.Name = "picNoFiltersApplied"
            Me.picNoFiltersApplied.Size = New System.Drawing.Size(32, 32)
            Me.picNoFiltersApplied.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
            Me.picNoFiltersApplied.TabIndex = 2
            Me.picNoFiltersApplied.TabStop = False
            Me.picNoFiltersApplied.Visible = False
            '
            'ctxTweets
            '
            Me.ctxTweets.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxTweets_ViewDetails, Me.ctxTweets_ViewOnTwitterSite, Me.ctxTweets_Separator2, Me.ctxTweets_Groups, Me.ctxTweets_Separator1, Me.ctxTweets_Purge, Me.ctxTweets_AddRemoveDeletionQueue})
            Me.ctxTweets.Name = "ctxTweets"
            Me.ctxTweets.Size = New System.Drawing.Size(270, 126)
            '
            'ctxTweets_ViewDetails
            '
            Me.ctxTweets_ViewDetails.Image = My.Resources.Resources._16_TwitterBird_information
            Me.ctxTweets_ViewDetails.Name = "ctxTweets_ViewDetails"
            Me.ctxTweets_ViewDetails.Size = New System.Drawing.Size(269, 22)
            Me.ctxTweets_ViewDetails.Text = "View Details"
            '
            'ctxTweets_ViewOnTwitterSite
            '
            Me.ctxTweets_ViewOnTwitterSite.Image = My.Resources.Resources._16_TwitterBird_next
            Me.ctxTweets_ViewOnTwitterSite.Name = "ctxTweets_ViewOnTwitterSite"
            Me.ctxTweets_ViewOnTwitterSite.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
            Me.ctxTweets_ViewOnTwitterSite.Size = New System.Drawing.Size(269, 22)
            Me.ctxTweets_ViewOnTwitterSite.Text = "View on Twitter site..."
            '
            'ctxTweets_Separator2
            '
            Me.ctxTweets_Separator2.Name = "ctxTweets_Separator2"
            Me.ctxTweets_Separator2.Size = New System.Drawing.Size(266, 6)
            '
            'ctxTweets_Groups
            '
            Me.ctxTweets_Groups.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxTweets_Groups_CollapseAll, Me.ctxTweets_Groups_ExpandAll})
            Me.ctxTweets_Groups.Name = "ctxTweets_Groups"
            Me.ctxTweets_Groups.Size = New System.Drawing.Size(269, 22)
            Me.ctxTweets_Groups.Text = "Groups"
            '
            'ctxTweets_Groups_CollapseAll
            '
            Me.ctxTweets_Groups_CollapseAll.Name = "ctxTweets_Groups_CollapseAll"
            Me.ctxTweets_Groups_CollapseAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
            Me.ctxTweets_Groups_CollapseAll.Size = New System.Drawing.Size(210, 22)
            Me.ctxTweets_Groups_CollapseAll.Text = "Collapse All"
            '
            'ctxTweets_Groups_ExpandAll
            '
            Me.ctxTweets_Groups_ExpandAll.Name = "ctxTweets_Groups_ExpandAll"
            Me.ctxTweets_Groups_ExpandAll.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
            Me.ctxTweets_Groups_ExpandAll.Size = New System.Drawing.Size(210, 22)
            Me.ctxTweets_Groups_ExpandAll.Text = "Expand All"
            '
            'ctxTweets_Separator1
            '
            Me.ctxTweets_Separator1.Name = "ctxTweets_Separator1"
            Me.ctxTweets_Separator1.Size = New System.Drawing.Size(266, 6)
            '
            'ctxTweets_Purge
            '
            Me.ctxTweets_Purge.Image = My.Resources.Resources.TwitterDelitter_delete16
            Me.ctxTweets_Purge.Name = "ctxTweets_Purge"
            Me.ctxTweets_Purge.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
            Me.ctxTweets_Purge.Size = New System.Drawing.Size(269, 22)
            Me.ctxTweets_Purge.Text = "Purge from Twitter Delitter"
            Me.ctxTweets_Purge.ToolTipText = "Remove the selected tweets from TD but not from the live Twitter.com feed"
            '
            'ctxTweets_AddRemoveDeletionQueue
            '
            Me.ctxTweets_AddRemoveDeletionQueue.ForeColor = System.Drawing.Color.Red
            Me.ctxTweets_AddRemoveDeletionQueue.Image = My.Resources.Resources._16_TwitterBird_red_add
            Me.ctxTweets_AddRemoveDeletionQueue.Name = "ctxTweets_AddRemoveDeletionQueue"
            Me.ctxTweets_AddRemoveDeletionQueue.ShortcutKeyDisplayString = "Del"
            Me.ctxTweets_AddRemoveDeletionQueue.Size = New System.Drawing.Size(269, 22)
            Me.ctxTweets_AddRemoveDeletionQueue.Text = "Add to Deletion Queue"
            '
            'graNoFiltersApplied
            '
            Me.graNoFiltersApplied.Anchor = System.Windows.Forms.AnchorStyles.None
            Me.graNoFiltersApplied.BorderColor = System.Drawing.SystemColors.ScrollBar
            Me.graNoFiltersApplied.BorderHighlight = System.Drawing.SystemColors.ControlDark
            Me.graNoFiltersApplied.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
            Me.graNoFiltersApplied.Borders = CType(5, FW.Forms.Common.Structures.Sides)
            Me.graNoFiltersApplied.BordersStyle = System.Windows.Forms.Border3DStyle.Flat
            Me.graNoFiltersApplied.ContextMenuStrip = Me.ctxTweets
            Me.graNoFiltersApplied.EndColor = System.Drawing.SystemColors.Window
            Me.graNoFiltersApplied.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.graNoFiltersApplied.HighlightAlpha = 0
            Me.graNoFiltersApplied.Location = New System.Drawing.Point(90, 113)
            Me.graNoFiltersApplied.MiddleColor = System.Drawing.SystemColors.Info
            Me.graNoFiltersApplied.Name = "graNoFiltersApplied"
            Me.graNoFiltersApplied.PanelStyle = FW.Forms.Controls.GradientPanel.GradientStyleFlag.Radial
            Me.graNoFiltersApplied.Size = New System.Drawing.Size(397, 121)
            Me.graNoFiltersApplied.StartColor = System.Drawing.SystemColors.Window
            Me.graNoFiltersApplied.TabIndex = 1
            Me.graNoFiltersApplied.TextColor = System.Drawing.SystemColors.GrayText
            Me.graNoFiltersApplied.TextString = resources.GetString("graNoFiltersApplied.TextString")
            Me.graNoFiltersApplied.Title = "no filtering applied"
            Me.graNoFiltersApplied.TitleBodyOffset = New System.Drawing.Point(110, 10)
            Me.graNoFiltersApplied.TitleColor = System.Drawing.SystemColors.ControlText
            Me.graNoFiltersApplied.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
            Me.graNoFiltersApplied.Visible = False
            '
            'lvwTweets
            '
            Me.lvwTweets.AllColumns.Add(Me.lvwTweets_Number)
            Me.lvwTweets.AllColumns.Add(Me.lvwTweets_Text)
            Me.lvwTweets.AllColumns.Add(Me.lvwTweets_Score)
            Me.lvwTweets.AllColumns.Add(Me.lvwTweets_Replies)
            Me.lvwTweets.AllColumns.Add(Me.lvwTweets_Retweets)
            Me.lvwTweets.AllColumns.Add(Me.lvwTweets_Likes)
            Me.lvwTweets.AllColumns.Add(Me.lvwTweets_TimeStamp)
            Me.lvwTweets.CellEditUseWholeCell = False
            Me.lvwTweets.CheckBoxes = True
            Me.lvwTweets.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvwTweets_Number, Me.lvwTweets_Text, Me.lvwTweets_Score, Me.lvwTweets_Replies, Me.lvwTweets_Retweets, Me.lvwTweets_Likes, Me.lvwTweets_TimeStamp})
            Me.lvwTweets.ContextMenuStrip = Me.ctxTweets
            Me.lvwTweets.Cursor = System.Windows.Forms.Cursors.Default
            Me.lvwTweets.Dock = System.Windows.Forms.DockStyle.Fill
            Me.lvwTweets.FullRowSelect = True
            Me.lvwTweets.HideSelection = False
            Me.lvwTweets.Location = New System.Drawing.Point(0, 25)
            Me.lvwTweets.Name = "lvwTweets"
            Me.lvwTweets.ShowGroups = False
            Me.lvwTweets.ShowImagesOnSubItems = True
            Me.lvwTweets.ShowItemCountOnGroups = True
            Me.lvwTweets.ShowItemToolTips = True
            Me.lvwTweets.Size = New System.Drawing.Size(573, 372)
            Me.lvwTweets.SortGroupItemsByPrimaryColumn = False
            Me.lvwTweets.TabIndex = 0
            Me.lvwTweets.UseCellFormatEvents = True
            Me.lvwTweets.UseCompatibleStateImageBehavior = False
            Me.lvwTweets.UseExplorerTheme = True
            Me.lvwTweets.UseFiltering = True
            Me.lvwTweets.UseTranslucentSelection = True
            Me.lvwTweets.View = System.Windows.Forms.View.Details
            Me.lvwTweets.VirtualMode = True
            '
            'lvwTweets_Number
            '
            Me.lvwTweets_Number.AspectName = "Index"
            Me.lvwTweets_Number.Sortable = False
            Me.lvwTweets_Number.Text = "#"
            Me.lvwTweets_Number.UseFiltering = False
            Me.lvwTweets_Number.Width = 85
            '
            'lvwTweets_Text
            '
            Me.lvwTweets_Text.AspectName = "Text"
            Me.lvwTweets_Text.FillsFreeSpace = True
            Me.lvwTweets_Text.Sortable = False
            Me.lvwTweets_Text.Text = "Text"
            Me.lvwTweets_Text.UseFiltering = False
            '
            'lvwTweets_Score
            '
            Me.lvwTweets_Score.AspectName = "Score"
            Me.lvwTweets_Score.Searchable = False
            Me.lvwTweets_Score.Text = "Score"
            Me.lvwTweets_Score.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.lvwTweets_Score.ToolTipText = "The tweet's score after a Tweet Score RuleSet has been run"
            Me.lvwTweets_Score.UseFiltering = False
            Me.lvwTweets_Score.Width = 70
            '
            'lvwTweets_Replies
            '
            Me.lvwTweets_Replies.AspectName = "Replies"
            Me.lvwTweets_Replies.Text = "Replies"
            Me.lvwTweets_Replies.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'lvwTweets_Retweets
            '
            Me.lvwTweets_Retweets.AspectName = "RetweetCount"
            Me.lvwTweets_Retweets.Text = "Retweets"
            Me.lvwTweets_Retweets.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'lvwTweets_Likes
            '
            Me.lvwTweets_Likes.AspectName = "FavouriteCount"
            Me.lvwTweets_Likes.Text = "Likes"
            Me.lvwTweets_Likes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'lvwTweets_TimeStamp
            '
            Me.lvwTweets_TimeStamp.AspectName = "TimeStamp"
            Me.lvwTweets_TimeStamp.Text = "Date"
            Me.lvwTweets_TimeStamp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
            Me.lvwTweets_TimeStamp.Width = 132
            '
            'tbrTweets
            '
            Me.tbrTweets.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrTweets_AddCheckmarkedToDeletionQueue, Me.ToolStripSeparator7, Me.tbrTweets_TweetScore, Me.tbrTweets_User, Me.tbrTweets_BackToNormalView})
            Me.tbrTweets.Location = New System.Drawing.Point(0, 0)
            Me.tbrTweets.Name = "tbrTweets"
            Me.tbrTweets.Size = New System.Drawing.Size(573, 25)
            Me.tbrTweets.TabIndex = 5
            Me.tbrTweets.Text = "ToolStrip2"
            '
            'tbrTweets_AddCheckmarkedToDeletionQueue
            '
            Me.tbrTweets_AddCheckmarkedToDeletionQueue.Enabled = False
            Me.tbrTweets_AddCheckmarkedToDeletionQueue.Image = My.Resources.Resources._16_TwitterBird_add
            Me.tbrTweets_AddCheckmarkedToDeletionQueue.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrTweets_AddCheckmarkedToDeletionQueue.Name = "tbrTweets_AddCheckmarkedToDeletionQueue"
            Me.tbrTweets_AddCheckmarkedToDeletionQueue.Size = New System.Drawing.Size(224, 22)
            Me.tbrTweets_AddCheckmarkedToDeletionQueue.Text = "&Add Checkmarked to Deletion Queue"
            '
            'ToolStripSeparator7
            '
            Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
            Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
            '
            'tbrTweets_TweetScore
            '
            Me.tbrTweets_TweetScore.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrTweets_TweetScore_ClearScoresBeforeRunning, Me.tbrTweets_TweetScore_HideUnscoredMatches, Me.tbrTweets_TweetScore_HideUnscoredMatches_Separator2, Me.tbrTweets_TweetScore_ViewMatchedResults, Me.tbrTweets_TweetScore_HideUnscoredMatches_Separator1})
            Me.tbrTweets_TweetScore.Image = My.Resources.Resources.magic_wand
            Me.tbrTweets_TweetScore.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrTweets_TweetScore.Name = "tbrTweets_TweetScore"
            Me.tbrTweets_TweetScore.Size = New System.Drawing.Size(101, 22)
            Me.tbrTweets_TweetScore.Text = "Tweet &Score"
            Me.tbrTweets_TweetScore.ToolTipText = "Score your tweets to decide whether to keep or delete them... [Key: F4]"
            '
            'tbrTweets_TweetScore_ClearScoresBeforeRunning
            '
            Me.tbrTweets_TweetScore_ClearScoresBeforeRunning.Checked = True
            Me.tbrTweets_TweetScore_ClearScoresBeforeRunning.CheckState = System.Windows.Forms.CheckState.Checked
            Me.tbrTweets_TweetScore_ClearScoresBeforeRunning.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbrTweets_TweetScore_ClearScoresBeforeRunning.Name = "tbrTweets_TweetScore_ClearScoresBeforeRunning"
            Me.tbrTweets_TweetScore_ClearScoresBeforeRunning.Size = New System.Drawing.Size(213, 22)
            Me.tbrTweets_TweetScore_ClearScoresBeforeRunning.Text = "&Reset Scores Before Run"
            Me.tbrTweets_TweetScore_ClearScoresBeforeRunning.ToolTipText = "Reset all tweet scores back to zero before running a selected rule set"
            '
            'tbrTweets_TweetScore_HideUnscoredMatches
            '
            Me.tbrTweets_TweetScore_HideUnscoredMatches.Checked = True
            Me.tbrTweets_TweetScore_HideUnscoredMatches.CheckState = System.Windows.Forms.CheckState.Checked
            Me.tbrTweets_TweetScore_HideUnscoredMatches.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.tbrTweets_TweetScore_HideUnscoredMatches.Name = "tbrTweets_TweetScore_HideUnscoredMatches"
            Me.tbrTweets_TweetScore_HideUnscoredMatches.Size = New System.Drawing.Size(213, 22)
            Me.tbrTweets_TweetScore_HideUnscoredMatches.Text = "Hide &Unscored Tweets"
            Me.tbrTweets_TweetScore_HideUnscoredMatches.ToolTipText = "Hide any tweets that have a score of zero after running a rule set"
            '
            'tbrTweets_TweetScore_HideUnscoredMatches_Separator2
            '
            Me.tbrTweets_TweetScore_HideUnscoredMatches_Separator2.Name = "tbrTweets_TweetScore_HideUnscoredMatches_Separator2"
            Me.tbrTweets_TweetScore_HideUnscoredMatches_Separator2.Size = New System.Drawing.Size(210, 6)
            '
            'tbrTweets_TweetScore_ViewMatchedResults
            '
            Me.tbrTweets_TweetScore_ViewMatchedResults.Name = "tbrTweets_TweetScore_ViewMatchedResults"
            Me.tbrTweets_TweetScore_ViewMatchedResults.Size = New System.Drawing.Size(213, 22)
            Me.tbrTweets_TweetScore_ViewMatchedResults.Text = "View &Matched Results"
            '
            'tbrTweets_TweetScore_HideUnscoredMatches_Separator1
            '
            Me.tbrTweets_TweetScore_HideUnscoredMatches_Separator1.Name = "tbrTweets_TweetScore_HideUnscoredMatches_Separator1"
            Me.tbrTweets_TweetScore_HideUnscoredMatches_Separator1.Size = New System.Drawing.Size(210, 6)
            '
            'tbrTweets_User
            '
            Me.tbrTweets_User.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.tbrTweets_User.Name = "tbrTweets_User"
            Me.tbrTweets_User.Size = New System.Drawing.Size(38, 22)
            Me.tbrTweets_User.Text = "Hello!"
            Me.tbrTweets_User.Visible = False
            '
            'tbrTweets_BackToNormalView
            '
            Me.tbrTweets_BackToNormalView.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.tbrTweets_BackToNormalView.ForeColor = System.Drawing.SystemColors.HotTrack
            Me.tbrTweets_BackToNormalView.Image = My.Resources.Resources.funnel_up
            Me.tbrTweets_BackToNormalView.ImageTransparentColor = System.Drawing.Color.Magenta
            Me.tbrTweets_BackToNormalView.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
            Me.tbrTweets_BackToNormalView.Name = "tbrTweets_BackToNormalView"
            Me.tbrTweets_BackToNormalView.Size = New System.Drawing.Size(117, 22)
            Me.tbrTweets_BackToNormalView.Text = "&Leave Score View"
            Me.tbrTweets_BackToNormalView.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
            Me.tbrTweets_BackToNormalView.ToolTipText = "Currently viewing the tweets list in the Score view; click here to go back to no" & _
            "rmal"
            Me.tbrTweets_BackToNormalView.Visible = False
            '
            'MenuStrip
            '
            Me.MenuStrip.Dock = System.Windows.Forms.DockStyle.None
            Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTools, Me.mnuTwitter, Me.ViewToolStripMenuItem, Me.mnuHelp, Me.mnuSearch})
            Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
            Me.MenuStrip.Name = "MenuStrip"
            Me.MenuStrip.Size = New System.Drawing.Size(784, 27)
            Me.MenuStrip.TabIndex = 0
            Me.MenuStrip.Text = "MenuStrip1"
            '
            'mnuFile
            '
            Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_BackupRestore, Me.mnuFile_Separator2, Me.mnuFile_ExportShownAs, Me.mnuFile_Separator1, Me.mnuFile_Exit})
            Me.mnuFile.Name = "mnuFile"
            Me.mnuFile.Size = New System.Drawing.Size(37, 23)
            Me.mnuFile.Text = "&File"
            '
            'mnuFile_BackupRestore
            '
            Me.mnuFile_BackupRestore.Name = "mnuFile_BackupRestore"
            Me.mnuFile_BackupRestore.Size = New System.Drawing.Size(177, 22)
            Me.mnuFile_BackupRestore.Text = "&Backup && Restore..."
            '
            'mnuFile_Separator2
            '
            Me.mnuFile_Separator2.Name = "mnuFile_Separator2"
            Me.mnuFile_Separator2.Size = New System.Drawing.Size(174, 6)
            '
            'mnuFile_ExportShownAs
            '
            Me.mnuFile_ExportShownAs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile_ExportShownAs_CSV, Me.mnuFile_ExportShownAs_TSV})
            Me.mnuFile_ExportShownAs.Image = My.Resources.Resources.save_as
            Me.mnuFile_ExportShownAs.Name = "mnuFile_ExportShownAs"
            Me.mnuFile_ExportShownAs.Size = New System.Drawing.Size(177, 22)
            Me.mnuFile_ExportShownAs.Text = "&Export Shown As..."
            '
            'mnuFile_ExportShownAs_CSV
            '
            Me.mnuFile_ExportShownAs_CSV.Enabled = False
            Me.mnuFile_ExportShownAs_CSV.Name = "mnuFile_ExportShownAs_CSV"
            Me.mnuFile_ExportShownAs_CSV.Size = New System.Drawing.Size(210, 22)
            Me.mnuFile_ExportShownAs_CSV.Text = "&Comma-Separated Values"
            '
            'mnuFile_ExportShownAs_TSV
            '
            Me.mnuFile_ExportShownAs_TSV.Enabled = False
            Me.mnuFile_ExportShownAs_TSV.Name = "mnuFile_ExportShownAs_TSV"
            Me.mnuFile_ExportShownAs_TSV.Size = New System.Drawing.Size(210, 22)
            Me.mnuFile_ExportShownAs_TSV.Text = "&Tab-Separated Values"
            '
            'mnuFile_Separator1
            '
            Me.mnuFile_Separator1.Name = "mnuFile_Separator1"
            Me.mnuFile_Separator1.Size = New System.Drawing.Size(174, 6)
            '
            'mnuFile_Exit
            '
            Me.mnuFile_Exit.Image = My.Resources.Resources._exit
            Me.mnuFile_Exit.Name = "mnuFile_Exit"
            Me.mnuFile_Exit.Size = New System.Drawing.Size(177, 22)
            Me.mnuFile_Exit.Text = "E&xit"
            '
            'mnuTools
            '
            Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTools_TweetScore, Me.mnuTools_Ebooks, Me.ToolStripSeparator1, Me.mnuTools_Options})
            Me.mnuTools.Name = "mnuTools"
            Me.mnuTools.Size = New System.Drawing.Size(46, 23)
            Me.mnuTools.Text = "&Tools"
            '
            'mnuTools_TweetScore
            '
            Me.mnuTools_TweetScore.Image = My.Resources.Resources.magic_wand
            Me.mnuTools_TweetScore.Name = "mnuTools_TweetScore"
            Me.mnuTools_TweetScore.ShortcutKeys = System.Windows.Forms.Keys.F4
            Me.mnuTools_TweetScore.Size = New System.Drawing.Size(168, 22)
            Me.mnuTools_TweetScore.Text = "Tweet &Score..."
            '
            'mnuTools_Ebooks
            '
            Me.mnuTools_Ebooks.Image = My.Resources.Resources.robot
            Me.mnuTools_Ebooks.Name = "mnuTools_Ebooks"
            Me.mnuTools_Ebooks.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
            Me.mnuTools_Ebooks.Size = New System.Drawing.Size(168, 22)
            Me.mnuTools_Ebooks.Text = "e&Books..."
            '
            'ToolStripSeparator1
            '
            Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
            Me.ToolStripSeparator1.Size = New System.Drawing.Size(165, 6)
            '
            'mnuTools_Options
            '
            Me.mnuTools_Options.Image = My.Resources.Resources.preferences
            Me.mnuTools_Options.Name = "mnuTools_Options"
            Me.mnuTools_Options.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
            Me.mnuTools_Options.Size = New System.Drawing.Size(168, 22)
            Me.mnuTools_Options.Text = "&Options..."
            '
            'mnuTwitter
            '
            Me.mnuTwitter.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTwitter_Login, Me.mnuTwitter_PurgeCredentials, Me.mnuTwitter_Separator1, Me.mnuTwitter_UserInformation, Me.mnuTwitter_Separator2, Me.mnuTwitter_ImportData, Me.mnuTwitter_ImportViaTwitter, Me.mnuTwitter_Separator3, Me.mnuTwitter_MonitorTweetsFromTwitter})
            Me.mnuTwitter.Name = "mnuTwitter"
            Me.mnuTwitter.Size = New System.Drawing.Size(54, 23)
            Me.mnuTwitter.Text = "T&witter"
            '
            'mnuTwitter_Login
            '
            Me.mnuTwitter_Login.Image = My.Resources.Resources._16_Twitter_plug
            Me.mnuTwitter_Login.Name = "mnuTwitter_Login"
            Me.mnuTwitter_Login.ShortcutKeys = System.Windows.Forms.Keys.F3
            Me.mnuTwitter_Login.Size = New System.Drawing.Size(230, 22)
            Me.mnuTwitter_Login.Text = "&Login"
            '
            'mnuTwitter_PurgeCredentials
            '
            Me.mnuTwitter_PurgeCredentials.Image = My.Resources.Resources._16_Twitter_delete
            Me.mnuTwitter_PurgeCredentials.Name = "mnuTwitter_PurgeCredentials"
            Me.mnuTwitter_PurgeCredentials.Size = New System.Drawing.Size(230, 22)
            Me.mnuTwitter_PurgeCredentials.Text = "&Purge Credentials"
            '
            'mnuTwitter_Separator1
            '
            Me.mnuTwitter_Separator1.Name = "mnuTwitter_Separator1"
            Me.mnuTwitter_Separator1.Size = New System.Drawing.Size(227, 6)
            '
            'mnuTwitter_UserInformation
            '
            Me.mnuTwitter_UserInformation.Image = My.Resources.Resources.user_generic
            Me.mnuTwitter_UserInformation.Name = "mnuTwitter_UserInformation"
            Me.mnuTwitter_UserInformation.Size = New System.Drawing.Size(230, 22)
            Me.mnuTwitter_UserInformation.Text = "&User Information..."
            '
            'mnuTwitter_Separator2
            '
            Me.mnuTwitter_Separator2.Name = "mnuTwitter_Separator2"
            Me.mnuTwitter_Separator2.Size = New System.Drawing.Size(227, 6)
            '
            'mnuTwitter_ImportData
            '
            Me.mnuTwitter_ImportData.Image = My.Resources.Resources._16_Twitter_earth
            Me.mnuTwitter_ImportData.Name = "mnuTwitter_ImportData"
            Me.mnuTwitter_ImportData.ShortcutKeys = System.Windows.Forms.Keys.F2
            Me.mnuTwitter_ImportData.Size = New System.Drawing.Size(230, 22)
            Me.mnuTwitter_ImportData.Text = "&Import Twitter Data..."
            '
            'mnuTwitter_ImportViaTwitter
            '
            Me.mnuTwitter_ImportViaTwitter.Name = "mnuTwitter_ImportViaTwitter"
            Me.mnuTwitter_ImportViaTwitter.ShortcutKeys = System.Windows.Forms.Keys.F6
            Me.mnuTwitter_ImportViaTwitter.Size = New System.Drawing.Size(230, 22)
            Me.mnuTwitter_ImportViaTwitter.Text = "Import Latest from &Twitter"
            '
            'mnuTwitter_Separator3
            '
            Me.mnuTwitter_Separator3.Name = "mnuTwitter_Separator3"
            Me.mnuTwitter_Separator3.Size = New System.Drawing.Size(227, 6)
            '
            'mnuTwitter_MonitorTweetsFromTwitter
            '
            Me.mnuTwitter_MonitorTweetsFromTwitter.Image = My.Resources.Resources._16_Twitter_view
            Me.mnuTwitter_MonitorTweetsFromTwitter.Name = "mnuTwitter_MonitorTweetsFromTwitter"
            Me.mnuTwitter_MonitorTweetsFromTwitter.Size = New System.Drawing.Size(230, 22)
            Me.mnuTwitter_MonitorTweetsFromTwitter.Text = "&Monitor Tweets from Twitter"
            Me.mnuTwitter_MonitorTweetsFromTwitter.ToolTipText = "Auto-import any tweets posted to the Twitter site for this account (only tweets p" & _
            "osted by the account itself)"
            '
            'ViewToolStripMenuItem
            '
            Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuView_RateLimit, Me.mnuView_Statistics, Me.mnuView_Separator1, Me.mnuView_Queue, Me.mnuView_Log})
            Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
            Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 23)
            Me.ViewToolStripMenuItem.Text = "&View"
            '
            'mnuView_RateLimit
            '
            Me.mnuView_RateLimit.Image = My.Resources.Resources.odometer
            Me.mnuView_RateLimit.Name = "mnuView_RateLimit"
            Me.mnuView_RateLimit.Size = New System.Drawing.Size(152, 22)
            Me.mnuView_RateLimit.Text = "&Rate Limit"
            '
            'mnuView_Statistics
            '
            Me.mnuView_Statistics.Name = "mnuView_Statistics"
            Me.mnuView_Statistics.Size = New System.Drawing.Size(152, 22)
            Me.mnuView_Statistics.Text = "&Statistics"
            Me.mnuView_Statistics.Visible = False
            '
            'mnuView_Separator1
            '
            Me.mnuView_Separator1.Name = "mnuView_Separator1"
            Me.mnuView_Separator1.Size = New System.Drawing.Size(149, 6)
            '
            'mnuView_Queue
            '
            Me.mnuView_Queue.Image = My.Resources.Resources.list_bullets
            Me.mnuView_Queue.Name = "mnuView_Queue"
            Me.mnuView_Queue.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
            Me.mnuView_Queue.Size = New System.Drawing.Size(152, 22)
            Me.mnuView_Queue.Text = "&Queue"
            '
            'mnuView_Log
            '
            Me.mnuView_Log.Name = "mnuView_Log"
            Me.mnuView_Log.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
            Me.mnuView_Log.Size = New System.Drawing.Size(152, 22)
            Me.mnuView_Log.Text = "&Log"
            '
            'mnuHelp
            '
            Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_Online, Me.mnuHelp_Separator1, Me.ctxHelp_Documentation, Me.ToolStripSeparator2, Me.ctxHelp_CheckForUpdate, Me.mnuHelp_About})
            Me.mnuHelp.Name = "mnuHelp"
            Me.mnuHelp.Size = New System.Drawing.Size(44, 23)
            Me.mnuHelp.Text = "&Help"
            '
            'mnuHelp_Online
            '
            Me.mnuHelp_Online.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_Online_TwitterDelitter, Me.mnuHelp_Online_SubReddit, Me.mnuHelp_Online_TwitterDelitterEbooks, Me.mnuHelp_Online_TaskTracker, Me.mnuHelp_Online_Separator1, Me.mnuHelp_Online_Changelog, Me.mnuHelp_Online_Separator2, Me.mnuHelp_Online_Twitter})
            Me.mnuHelp_Online.Name = "mnuHelp_Online"
            Me.mnuHelp_Online.Size = New System.Drawing.Size(200, 22)
            Me.mnuHelp_Online.Text = "&Online"
            '
            'mnuHelp_Online_TwitterDelitter
            '
            Me.mnuHelp_Online_TwitterDelitter.Image = My.Resources.Resources._16_TwitterDelitter
            Me.mnuHelp_Online_TwitterDelitter.Name = "mnuHelp_Online_TwitterDelitter"
            Me.mnuHelp_Online_TwitterDelitter.Size = New System.Drawing.Size(221, 22)
            Me.mnuHelp_Online_TwitterDelitter.Text = "&Twitter Delitter Website..."
            '
            'mnuHelp_Online_SubReddit
            '
            Me.mnuHelp_Online_SubReddit.Image = My.Resources.Resources.users
            Me.mnuHelp_Online_SubReddit.Name = "mnuHelp_Online_SubReddit"
            Me.mnuHelp_Online_SubReddit.Size = New System.Drawing.Size(221, 22)
            Me.mnuHelp_Online_SubReddit.Text = "Twitter Delitter Sub-Reddit..."
            '
            'mnuHelp_Online_TwitterDelitterEbooks
            '
            Me.mnuHelp_Online_TwitterDelitterEbooks.Name = "mnuHelp_Online_TwitterDelitterEbooks"
            Me.mnuHelp_Online_TwitterDelitterEbooks.Size = New System.Drawing.Size(221, 22)
            Me.mnuHelp_Online_TwitterDelitterEbooks.Text = "Twitter Delitter eBooks..."
            Me.mnuHelp_Online_TwitterDelitterEbooks.ToolTipText = "An eBooks Twitter feed containing tweets generated by the author's own feed; may" & _
            " be offensive! ..."
            '
            'mnuHelp_Online_TaskTracker
            '
            Me.mnuHelp_Online_TaskTracker.Image = My.Resources.Resources.bug_yellow
            Me.mnuHelp_Online_TaskTracker.Name = "mnuHelp_Online_TaskTracker"
            Me.mnuHelp_Online_TaskTracker.Size = New System.Drawing.Size(221, 22)
            Me.mnuHelp_Online_TaskTracker.Text = "Task Tracker..."
            Me.mnuHelp_Online_TaskTracker.ToolTipText = "View the Twitter Delitter issue and task tracker..."
            '
            'mnuHelp_Online_Separator1
            '
            Me.mnuHelp_Online_Separator1.Name = "mnuHelp_Online_Separator1"
            Me.mnuHelp_Online_Separator1.Size = New System.Drawing.Size(218, 6)
            '
            'mnuHelp_Online_Changelog
            '
            Me.mnuHelp_Online_Changelog.Name = "mnuHelp_Online_Changelog"
            Me.mnuHelp_Online_Changelog.Size = New System.Drawing.Size(221, 22)
            Me.mnuHelp_Online_Changelog.Text = "Changelog..."
            '
            'mnuHelp_Online_Separator2
            '
            Me.mnuHelp_Online_Separator2.Name = "mnuHelp_Online_Separator2"
            Me.mnuHelp_Online_Separator2.Size = New System.Drawing.Size(218, 6)
            '
            'mnuHelp_Online_Twitter
            '
            Me.mnuHelp_Online_Twitter.Image = My.Resources.Resources._16_twitter
            Me.mnuHelp_Online_Twitter.Name = "mnuHelp_Online_Twitter"
            Me.mnuHelp_Online_Twitter.Size = New System.Drawing.Size(221, 22)
            Me.mnuHelp_Online_Twitter.Text = "T&witter..."
            '
            'mnuHelp_Separator1
            '
            Me.mnuHelp_Separator1.Name = "mnuHelp_Separator1"
            Me.mnuHelp_Separator1.Size = New System.Drawing.Size(197, 6)
            '
            'ctxHelp_Documentation
            '
            Me.ctxHelp_Documentation.Image = My.Resources.Resources.help
            Me.ctxHelp_Documentation.Name = "ctxHelp_Documentation"
            Me.ctxHelp_Documentation.ShortcutKeys = System.Windows.Forms.Keys.F1
            Me.ctxHelp_Documentation.Size = New System.Drawing.Size(200, 22)
            Me.ctxHelp_Documentation.Text = "&Documentation..."
            '
            'ToolStripSeparator2
            '
            Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
            Me.ToolStripSeparator2.Size = New System.Drawing.Size(197, 6)
            '
            'ctxHelp_CheckForUpdate
            '
            Me.ctxHelp_CheckForUpdate.Name = "ctxHelp_CheckForUpdate"
            Me.ctxHelp_CheckForUpdate.ShortcutKeys = System.Windows.Forms.Keys.F10
            Me.ctxHelp_CheckForUpdate.Size = New System.Drawing.Size(200, 22)
            Me.ctxHelp_CheckForUpdate.Text = "Check for &Update..."
            '
            'mnuHelp_About
            '
            Me.mnuHelp_About.Image = My.Resources.Resources.about
            Me.mnuHelp_About.Name = "mnuHelp_About"
            Me.mnuHelp_About.ShortcutKeys = System.Windows.Forms.Keys.F11
            Me.mnuHelp_About.Size = New System.Drawing.Size(200, 22)
            Me.mnuHelp_About.Text = "&About"
            '
            'mnuSearch
            '
            Me.mnuSearch.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
            Me.mnuSearch.Margin = New System.Windows.Forms.Padding(1, 0, 2, 0)
            Me.mnuSearch.Name = "mnuSearch"
            Me.mnuSearch.Size = New System.Drawing.Size(300, 23)
            '
            'tmrLoadTweets
            '
            Me.tmrLoadTweets.Interval = 80
            '
            'tmrClickToStart
            '
            Me.tmrClickToStart.Interval = 30
            '
            'tmrRegisteredPluginVersionCheck
            '
            Me.tmrRegisteredPluginVersionCheck.Interval = 250
            '
            'tmrAutoLogin
            '
            Me.tmrAutoLogin.Interval = 200
            '
            'ctxSystray
            '
            Me.ctxSystray.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxSystray_ToggleWindow, Me.ctxSystray_Separator1, Me.ctxSystray_Exit})
            Me.ctxSystray.Name = "ctxSystray"
            Me.ctxSystray.Size = New System.Drawing.Size(147, 54)
            '
            'ctxSystray_ToggleWindow
            '
            Me.ctxSystray_ToggleWindow.Name = "ctxSystray_ToggleWindow"
            Me.ctxSystray_ToggleWindow.Size = New System.Drawing.Size(146, 22)
            Me.ctxSystray_ToggleWindow.Text = "Hide &Window"
            '
            'ctxSystray_Separator1
            '
            Me.ctxSystray_Separator1.Name = "ctxSystray_Separator1"
            Me.ctxSystray_Separator1.Size = New System.Drawing.Size(143, 6)
            '
            'ctxSystray_Exit
            '
            Me.ctxSystray_Exit.Image = My.Resources.Resources._exit
            Me.ctxSystray_Exit.Name = "ctxSystray_Exit"
            Me.ctxSystray_Exit.Size = New System.Drawing.Size(146, 22)
            Me.ctxSystray_Exit.Text = "E&xit"
            '
            'tmrMinimiseOnStartup
            '
            Me.tmrMinimiseOnStartup.Interval = 150
            '
            'SystemMenu
            '
            Me.SystemMenu.ParentForm = Me
            '
            'pulseSearchText
            '
            Me.pulseSearchText.Interval = 600
            '
            'Main
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(784, 449)
            Me.Controls.Add(Me.ToolStripContainer1)
            Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.KeyPreview = True
            Me.MainMenuStrip = Me.MenuStrip
            Me.Name = "Main"
            Me.Text = WINDOW_TITLE
            Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
            Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
            Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
            Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
            Me.ToolStripContainer1.TopToolStripPanel.PerformLayout()
            Me.ToolStripContainer1.ResumeLayout(False)
            Me.ToolStripContainer1.PerformLayout()
            Me.StatusStrip.ResumeLayout(False)
            Me.StatusStrip.PerformLayout()
            Me.SplitContainer.Panel1.ResumeLayout(False)
            Me.SplitContainer.Panel1.PerformLayout()
            Me.SplitContainer.Panel2.ResumeLayout(False)
            Me.SplitContainer.Panel2.PerformLayout()
            CType(Me.SplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
            Me.SplitContainer.ResumeLayout(False)
            Me.tbrFilter.ResumeLayout(False)
            Me.tbrFilter.PerformLayout()
            CType(Me.picNoFiltersApplied, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ctxTweets.ResumeLayout(False)
            CType(Me.lvwTweets, System.ComponentModel.ISupportInitialize).EndInit()
            Me.tbrTweets.ResumeLayout(False)
            Me.tbrTweets.PerformLayout()
            Me.MenuStrip.ResumeLayout(False)
            Me.MenuStrip.PerformLayout()
            Me.ctxSystray.ResumeLayout(False)
            Me.ResumeLayout(False)

        End Sub

#End Region

#End Region

    End Class

End Namespace
