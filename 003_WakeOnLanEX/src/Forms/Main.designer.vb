Imports FW.Forms.Controls
Imports FW.Forms.Controls.Metro


Namespace Forms
Partial Class Main
    Inherits FW.Forms.MetroForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.ctxAddressBook = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxAddressBook_Entries = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Add = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Duplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxAddressBook_Entries_Selection = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Selection_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Selection_Inverse = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Selection_None = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Selection_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxAddressBook_Entries_Selection_Online = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Entries_Selection_Offline = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxAddressBook_Action = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Action_WakeUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Action_LogOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Action_Restart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Action_Shutdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_Custom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_CustomSeperator = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxAddressBook_View = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_ShowHeaders = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxAddressBook_View_Window = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_Window_Locked = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_ToolBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_ToolBar_ShowToolBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_ToolBar_ShowOnHover = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxAddressBook_View_ToolBar_DockToBottom = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_ToolBar_DockToTop = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_ToolBar_DockToLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_ToolBar_DockToRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_View_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxAddressBook_View_Columns = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxAddressBook_GotoFrontendSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxAddressBook_GotoFrontend = New System.Windows.Forms.ToolStripMenuItem()
        Me.imlImages = New System.Windows.Forms.ImageList(Me.components)
        Me.ctxSendAction = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxSendAction_WakeUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxSendAction_Shutdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxSendAction_Restart = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxSendAction_LogOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxSendAction_Message = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrMinimiseOnStartup = New System.Windows.Forms.Timer(Me.components)
        Me.tbrMain_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Separator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Action = New System.Windows.Forms.ToolStripSplitButton()
        Me.tbrMain_Action_WakeUp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Action_LogOff = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Action_Restart = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Action_Shutdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Action_Seperator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Action_Custom = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Action_Custom_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Action_Custom_EditList = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain = New System.Windows.Forms.ToolStrip()
        Me.tbrMain_AddEntry = New System.Windows.Forms.ToolStripSplitButton()
        Me.tbrMain_AddEntry_AutoDiscovery = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_AddEntry_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_AddEntry_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_AddEntry_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_EditEntry = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_RemoveEntry = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_Instrumentation = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_Separator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_AddressBooks = New System.Windows.Forms.ToolStripComboBox()
        Me.tbrMain_AddressBooksManage = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_AddressBooksSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_CustomActions = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_Menu = New System.Windows.Forms.ToolStripSplitButton()
        Me.tbrMain_Menu_Log = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Menu_BackupRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Menu_CheckForUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_LanguageSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_LanguageEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Menu_EditionsSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Menu_PortableMode = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Menu_EditionsSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Menu_Editions = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Menu_DeveloperSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.tbrMain_Menu_Developer = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_Menu_Developer_NotificationTest = New System.Windows.Forms.ToolStripMenuItem()
        Me.tbrMain_About = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_Help = New System.Windows.Forms.ToolStripButton()
        Me.tbrMain_Separator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lvwAddressBook = New FW.Forms.Controls.ListView()
        Me.graNoEntries = New FW.Forms.Controls.SimpleGradientPanel()
        Me.busyNoEntries_SyncNow = New FW.Forms.Controls.Metro.MetroBusy()
        Me.lnkNoEntries_SyncNow = New System.Windows.Forms.LinkLabel()
        Me.labNoEntries_RemoteAddressBook = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labNoEntries_Title = New FW.Forms.Controls.Metro.MetroHeader()
        Me.picNoEntries_AddEntry = New System.Windows.Forms.PictureBox()
        Me.labNoEntries_Body = New FW.Forms.Controls.Metro.MetroLabel()
        Me.WindowSizer2 = New FW.Forms.Controls.Metro.WindowSizer()
        Me.SystemMenu = New FW.Forms.Controls.SystemMenu(Me.components)
        Me.splitContainer = New System.Windows.Forms.SplitContainer()
        Me.labAddressBookIsReadOnly = New FW.Forms.Controls.Metro.MetroLabel()
        Me.graInstrumentation = New FW.Forms.Controls.GradientPanel()
        Me.ctxInstrumentation = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxInstrumentation_Active = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_Active_Uptime = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_Active_Processes = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_Active_ReadIO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_Active_WriteIO = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_Active_CpuFrequency = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_Active_CpuUsage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_Active_NetworkIn = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_Active_NetworkOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_UpdateRate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_UpdateRate_100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_UpdateRate_200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_UpdateRate_500 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_UpdateRate_1000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_UpdateRate_Separator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ctxInstrumentation_UpdateRate_2000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_UpdateRate_5000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ctxInstrumentation_UpdateRate_10000 = New System.Windows.Forms.ToolStripMenuItem()
        Me.labInstrumentation_NetOutValue = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_NetOut = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_NetInValue = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_NetIn = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_CpuUsageValue = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_CpuUsage = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_CpuFreqValue = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_CpuFreq = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_WriteIoValue = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_WriteIo = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_ReadIoValue = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_ReadIo = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_ProcessesValue = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_Processes = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_UptimeValue = New FW.Forms.Controls.Metro.MetroLabel()
        Me.labInstrumentation_Uptime = New FW.Forms.Controls.Metro.MetroLabel()
        Me.WindowSizer1 = New FW.Forms.Controls.Metro.WindowSizer()
        Me.tmrInstrumentation = New System.Windows.Forms.Timer(Me.components)
        Me.tmrSafeExit = New System.Windows.Forms.Timer(Me.components)
        Me.busyClosing = New FW.Forms.Controls.Metro.MetroBusy()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.tmrRegisteredPluginVersionCheck = New System.Windows.Forms.Timer(Me.components)
        Me.tmrOneMinute = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip = New FW.Forms.Controls.ToolTipEx(Me.components)
        Me.ctxAddressBook.SuspendLayout()
        Me.ctxSendAction.SuspendLayout()
        Me.tbrMain.SuspendLayout()
        Me.graNoEntries.SuspendLayout()
        CType(Me.picNoEntries_AddEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.splitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitContainer.Panel1.SuspendLayout()
        Me.splitContainer.Panel2.SuspendLayout()
        Me.splitContainer.SuspendLayout()
        Me.graInstrumentation.SuspendLayout()
        Me.ctxInstrumentation.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowSizerBottom
        '
        Me.WindowSizerBottom.Location = New System.Drawing.Point(2, 258)
        Me.WindowSizerBottom.Size = New System.Drawing.Size(466, 10)
        '
        'WindowSizerBottomRight
        '
        Me.WindowSizerBottomRight.Location = New System.Drawing.Point(469, 250)
        Me.WindowSizerBottomRight.ShowSizingGrip = False
        '
        'WindowSizerRight
        '
        Me.WindowSizerRight.Location = New System.Drawing.Point(479, 30)
        Me.WindowSizerRight.Size = New System.Drawing.Size(9, 228)
        '
        'WindowSizerLeft
        '
        Me.WindowSizerLeft.Size = New System.Drawing.Size(9, 228)
        '
        'WindowButtons
        '
        Me.WindowButtons.BackColor = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(7, Byte), Integer))
        Me.WindowButtons.Location = New System.Drawing.Point(428, 1)
        Me.WindowButtons.Size = New System.Drawing.Size(60, 23)
        '
        'ctxAddressBook
        '
        Me.ctxAddressBook.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAddressBook_Entries, Me.ctxAddressBook_Separator1, Me.ctxAddressBook_Action, Me.ctxAddressBook_Custom, Me.ctxAddressBook_CustomSeperator, Me.ctxAddressBook_View, Me.ctxAddressBook_GotoFrontendSeparator, Me.ctxAddressBook_GotoFrontend})
        Me.ctxAddressBook.Name = "ctxAddressBook"
        Me.ctxAddressBook.Size = New System.Drawing.Size(155, 132)
        '
        'ctxAddressBook_Entries
        '
        Me.ctxAddressBook_Entries.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAddressBook_Entries_Add, Me.ctxAddressBook_Entries_Duplicate, Me.ctxAddressBook_Entries_Edit, Me.ctxAddressBook_Entries_Remove, Me.ctxAddressBook_Entries_Separator1, Me.ctxAddressBook_Entries_Selection})
        Me.ctxAddressBook_Entries.Name = "ctxAddressBook_Entries"
        Me.ctxAddressBook_Entries.Size = New System.Drawing.Size(154, 22)
        Me.ctxAddressBook_Entries.Text = "&Entries"
        '
        'ctxAddressBook_Entries_Add
        '
        Me.ctxAddressBook_Entries_Add.Image = My.Resources.Resources.book_add
        Me.ctxAddressBook_Entries_Add.Name = "ctxAddressBook_Entries_Add"
        Me.ctxAddressBook_Entries_Add.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.ctxAddressBook_Entries_Add.Size = New System.Drawing.Size(148, 22)
        Me.ctxAddressBook_Entries_Add.Text = "&Add..."
        '
        'ctxAddressBook_Entries_Duplicate
        '
        Me.ctxAddressBook_Entries_Duplicate.Enabled = False
        Me.ctxAddressBook_Entries_Duplicate.Name = "ctxAddressBook_Entries_Duplicate"
        Me.ctxAddressBook_Entries_Duplicate.Size = New System.Drawing.Size(148, 22)
        Me.ctxAddressBook_Entries_Duplicate.Text = "Duplicate..."
        '
        'ctxAddressBook_Entries_Edit
        '
        Me.ctxAddressBook_Entries_Edit.Enabled = False
        Me.ctxAddressBook_Entries_Edit.Image = My.Resources.Resources.book_edit
        Me.ctxAddressBook_Entries_Edit.Name = "ctxAddressBook_Entries_Edit"
        Me.ctxAddressBook_Entries_Edit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.ctxAddressBook_Entries_Edit.Size = New System.Drawing.Size(148, 22)
        Me.ctxAddressBook_Entries_Edit.Text = "&Edit..."
        '
        'ctxAddressBook_Entries_Remove
        '
        Me.ctxAddressBook_Entries_Remove.Enabled = False
        Me.ctxAddressBook_Entries_Remove.Image = My.Resources.Resources.book_delete
        Me.ctxAddressBook_Entries_Remove.Name = "ctxAddressBook_Entries_Remove"
        Me.ctxAddressBook_Entries_Remove.Size = New System.Drawing.Size(148, 22)
        Me.ctxAddressBook_Entries_Remove.Text = "&Remove..."
        '
        'ctxAddressBook_Entries_Separator1
        '
        Me.ctxAddressBook_Entries_Separator1.Name = "ctxAddressBook_Entries_Separator1"
        Me.ctxAddressBook_Entries_Separator1.Size = New System.Drawing.Size(145, 6)
        '
        'ctxAddressBook_Entries_Selection
        '
        Me.ctxAddressBook_Entries_Selection.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAddressBook_Entries_Selection_All, Me.ctxAddressBook_Entries_Selection_Inverse, Me.ctxAddressBook_Entries_Selection_None, Me.ctxAddressBook_Entries_Selection_Separator1, Me.ctxAddressBook_Entries_Selection_Online, Me.ctxAddressBook_Entries_Selection_Offline})
        Me.ctxAddressBook_Entries_Selection.Name = "ctxAddressBook_Entries_Selection"
        Me.ctxAddressBook_Entries_Selection.Size = New System.Drawing.Size(148, 22)
        Me.ctxAddressBook_Entries_Selection.Text = "Selection"
        '
        'ctxAddressBook_Entries_Selection_All
        '
        Me.ctxAddressBook_Entries_Selection_All.Image = My.Resources.Resources.checkbox
        Me.ctxAddressBook_Entries_Selection_All.Name = "ctxAddressBook_Entries_Selection_All"
        Me.ctxAddressBook_Entries_Selection_All.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ctxAddressBook_Entries_Selection_All.Size = New System.Drawing.Size(152, 22)
        Me.ctxAddressBook_Entries_Selection_All.Text = "&All"
        '
        'ctxAddressBook_Entries_Selection_Inverse
        '
        Me.ctxAddressBook_Entries_Selection_Inverse.Name = "ctxAddressBook_Entries_Selection_Inverse"
        Me.ctxAddressBook_Entries_Selection_Inverse.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.ctxAddressBook_Entries_Selection_Inverse.Size = New System.Drawing.Size(152, 22)
        Me.ctxAddressBook_Entries_Selection_Inverse.Text = "&Inverse"
        '
        'ctxAddressBook_Entries_Selection_None
        '
        Me.ctxAddressBook_Entries_Selection_None.Image = My.Resources.Resources.checkbox_unchecked
        Me.ctxAddressBook_Entries_Selection_None.Name = "ctxAddressBook_Entries_Selection_None"
        Me.ctxAddressBook_Entries_Selection_None.Size = New System.Drawing.Size(152, 22)
        Me.ctxAddressBook_Entries_Selection_None.Text = "&None"
        '
        'ctxAddressBook_Entries_Selection_Separator1
        '
        Me.ctxAddressBook_Entries_Selection_Separator1.Name = "ctxAddressBook_Entries_Selection_Separator1"
        Me.ctxAddressBook_Entries_Selection_Separator1.Size = New System.Drawing.Size(149, 6)
        '
        'ctxAddressBook_Entries_Selection_Online
        '
        Me.ctxAddressBook_Entries_Selection_Online.Image = My.Resources.Resources.bullet_ball_glass_green
        Me.ctxAddressBook_Entries_Selection_Online.Name = "ctxAddressBook_Entries_Selection_Online"
        Me.ctxAddressBook_Entries_Selection_Online.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.ctxAddressBook_Entries_Selection_Online.Size = New System.Drawing.Size(152, 22)
        Me.ctxAddressBook_Entries_Selection_Online.Text = "&Online"
        '
        'ctxAddressBook_Entries_Selection_Offline
        '
        Me.ctxAddressBook_Entries_Selection_Offline.Image = My.Resources.Resources.bullet_ball_glass_grey
        Me.ctxAddressBook_Entries_Selection_Offline.Name = "ctxAddressBook_Entries_Selection_Offline"
        Me.ctxAddressBook_Entries_Selection_Offline.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ctxAddressBook_Entries_Selection_Offline.Size = New System.Drawing.Size(152, 22)
        Me.ctxAddressBook_Entries_Selection_Offline.Text = "O&ffline"
        '
        'ctxAddressBook_Separator1
        '
        Me.ctxAddressBook_Separator1.Name = "ctxAddressBook_Separator1"
        Me.ctxAddressBook_Separator1.Size = New System.Drawing.Size(151, 6)
        '
        'ctxAddressBook_Action
        '
        Me.ctxAddressBook_Action.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAddressBook_Action_WakeUp, Me.ctxAddressBook_Action_LogOff, Me.ctxAddressBook_Action_Restart, Me.ctxAddressBook_Action_Shutdown})
        Me.ctxAddressBook_Action.Enabled = False
        Me.ctxAddressBook_Action.Image = My.Resources.Resources.navigate_close
        Me.ctxAddressBook_Action.Name = "ctxAddressBook_Action"
        Me.ctxAddressBook_Action.Size = New System.Drawing.Size(154, 22)
        Me.ctxAddressBook_Action.Text = "A&ction"
        '
        'ctxAddressBook_Action_WakeUp
        '
        Me.ctxAddressBook_Action_WakeUp.Image = My.Resources.Resources.alarmclock1
        Me.ctxAddressBook_Action_WakeUp.Name = "ctxAddressBook_Action_WakeUp"
        Me.ctxAddressBook_Action_WakeUp.ShortcutKeyDisplayString = "Ctrl+U"
        Me.ctxAddressBook_Action_WakeUp.Size = New System.Drawing.Size(168, 22)
        Me.ctxAddressBook_Action_WakeUp.Text = "&Wake-Up"
        '
        'ctxAddressBook_Action_LogOff
        '
        Me.ctxAddressBook_Action_LogOff.Image = My.Resources.Resources.door_exit
        Me.ctxAddressBook_Action_LogOff.Name = "ctxAddressBook_Action_LogOff"
        Me.ctxAddressBook_Action_LogOff.ShortcutKeyDisplayString = "Ctrl+L"
        Me.ctxAddressBook_Action_LogOff.Size = New System.Drawing.Size(168, 22)
        Me.ctxAddressBook_Action_LogOff.Text = "&Log-Off"
        '
        'ctxAddressBook_Action_Restart
        '
        Me.ctxAddressBook_Action_Restart.Name = "ctxAddressBook_Action_Restart"
        Me.ctxAddressBook_Action_Restart.ShortcutKeyDisplayString = "Ctrl+R"
        Me.ctxAddressBook_Action_Restart.Size = New System.Drawing.Size(168, 22)
        Me.ctxAddressBook_Action_Restart.Text = "&Restart"
        '
        'ctxAddressBook_Action_Shutdown
        '
        Me.ctxAddressBook_Action_Shutdown.Image = My.Resources.Resources.moon_half
        Me.ctxAddressBook_Action_Shutdown.Name = "ctxAddressBook_Action_Shutdown"
        Me.ctxAddressBook_Action_Shutdown.ShortcutKeyDisplayString = "Ctrl+S"
        Me.ctxAddressBook_Action_Shutdown.Size = New System.Drawing.Size(168, 22)
        Me.ctxAddressBook_Action_Shutdown.Text = "&Shutdown"
        '
        'ctxAddressBook_Custom
        '
        Me.ctxAddressBook_Custom.Enabled = False
        Me.ctxAddressBook_Custom.Name = "ctxAddressBook_Custom"
        Me.ctxAddressBook_Custom.Size = New System.Drawing.Size(154, 22)
        Me.ctxAddressBook_Custom.Text = "C&ustom"
        '
        'ctxAddressBook_CustomSeperator
        '
        Me.ctxAddressBook_CustomSeperator.Name = "ctxAddressBook_CustomSeperator"
        Me.ctxAddressBook_CustomSeperator.Size = New System.Drawing.Size(151, 6)
        '
        'ctxAddressBook_View
        '
        Me.ctxAddressBook_View.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAddressBook_View_ShowHeaders, Me.ctxAddressBook_View_Separator2, Me.ctxAddressBook_View_Window, Me.ctxAddressBook_View_ToolBar, Me.ctxAddressBook_View_Separator1, Me.ctxAddressBook_View_Columns})
        Me.ctxAddressBook_View.Name = "ctxAddressBook_View"
        Me.ctxAddressBook_View.Size = New System.Drawing.Size(154, 22)
        Me.ctxAddressBook_View.Text = "&View"
        '
        'ctxAddressBook_View_ShowHeaders
        '
        Me.ctxAddressBook_View_ShowHeaders.Checked = True
        Me.ctxAddressBook_View_ShowHeaders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ctxAddressBook_View_ShowHeaders.Name = "ctxAddressBook_View_ShowHeaders"
        Me.ctxAddressBook_View_ShowHeaders.Size = New System.Drawing.Size(149, 22)
        Me.ctxAddressBook_View_ShowHeaders.Text = "Show &Headers"
        '
        'ctxAddressBook_View_Separator2
        '
        Me.ctxAddressBook_View_Separator2.Name = "ctxAddressBook_View_Separator2"
        Me.ctxAddressBook_View_Separator2.Size = New System.Drawing.Size(146, 6)
        '
        'ctxAddressBook_View_Window
        '
        Me.ctxAddressBook_View_Window.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAddressBook_View_Window_Locked})
        Me.ctxAddressBook_View_Window.Name = "ctxAddressBook_View_Window"
        Me.ctxAddressBook_View_Window.Size = New System.Drawing.Size(149, 22)
        Me.ctxAddressBook_View_Window.Text = "&Window"
        '
        'ctxAddressBook_View_Window_Locked
        '
        Me.ctxAddressBook_View_Window_Locked.Image = My.Resources.Resources.window_lock
        Me.ctxAddressBook_View_Window_Locked.Name = "ctxAddressBook_View_Window_Locked"
        Me.ctxAddressBook_View_Window_Locked.Size = New System.Drawing.Size(112, 22)
        Me.ctxAddressBook_View_Window_Locked.Text = "&Locked"
        Me.ctxAddressBook_View_Window_Locked.ToolTipText = "Locks the window's position and size so they cannot be changed"
        '
        'ctxAddressBook_View_ToolBar
        '
        Me.ctxAddressBook_View_ToolBar.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxAddressBook_View_ToolBar_ShowToolBar, Me.ctxAddressBook_View_ToolBar_ShowOnHover, Me.ToolStripSeparator3, Me.ctxAddressBook_View_ToolBar_DockToBottom, Me.ctxAddressBook_View_ToolBar_DockToTop, Me.ctxAddressBook_View_ToolBar_DockToLeft, Me.ctxAddressBook_View_ToolBar_DockToRight})
        Me.ctxAddressBook_View_ToolBar.Name = "ctxAddressBook_View_ToolBar"
        Me.ctxAddressBook_View_ToolBar.Size = New System.Drawing.Size(149, 22)
        Me.ctxAddressBook_View_ToolBar.Text = "ToolBar"
        '
        'ctxAddressBook_View_ToolBar_ShowToolBar
        '
        Me.ctxAddressBook_View_ToolBar_ShowToolBar.Checked = True
        Me.ctxAddressBook_View_ToolBar_ShowToolBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ctxAddressBook_View_ToolBar_ShowToolBar.Name = "ctxAddressBook_View_ToolBar_ShowToolBar"
        Me.ctxAddressBook_View_ToolBar_ShowToolBar.Size = New System.Drawing.Size(158, 22)
        Me.ctxAddressBook_View_ToolBar_ShowToolBar.Text = "Show ToolBar"
        '
        'ctxAddressBook_View_ToolBar_ShowOnHover
        '
        Me.ctxAddressBook_View_ToolBar_ShowOnHover.Enabled = False
        Me.ctxAddressBook_View_ToolBar_ShowOnHover.Name = "ctxAddressBook_View_ToolBar_ShowOnHover"
        Me.ctxAddressBook_View_ToolBar_ShowOnHover.Size = New System.Drawing.Size(158, 22)
        Me.ctxAddressBook_View_ToolBar_ShowOnHover.Text = "Show on Hover"
        Me.ctxAddressBook_View_ToolBar_ShowOnHover.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(155, 6)
        Me.ToolStripSeparator3.Visible = False
        '
        'ctxAddressBook_View_ToolBar_DockToBottom
        '
        Me.ctxAddressBook_View_ToolBar_DockToBottom.Checked = True
        Me.ctxAddressBook_View_ToolBar_DockToBottom.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ctxAddressBook_View_ToolBar_DockToBottom.Name = "ctxAddressBook_View_ToolBar_DockToBottom"
        Me.ctxAddressBook_View_ToolBar_DockToBottom.Size = New System.Drawing.Size(158, 22)
        Me.ctxAddressBook_View_ToolBar_DockToBottom.Text = "Dock to Bottom"
        Me.ctxAddressBook_View_ToolBar_DockToBottom.Visible = False
        '
        'ctxAddressBook_View_ToolBar_DockToTop
        '
        Me.ctxAddressBook_View_ToolBar_DockToTop.Name = "ctxAddressBook_View_ToolBar_DockToTop"
        Me.ctxAddressBook_View_ToolBar_DockToTop.Size = New System.Drawing.Size(158, 22)
        Me.ctxAddressBook_View_ToolBar_DockToTop.Text = "Dock to Top"
        Me.ctxAddressBook_View_ToolBar_DockToTop.Visible = False
        '
        'ctxAddressBook_View_ToolBar_DockToLeft
        '
        Me.ctxAddressBook_View_ToolBar_DockToLeft.Name = "ctxAddressBook_View_ToolBar_DockToLeft"
        Me.ctxAddressBook_View_ToolBar_DockToLeft.Size = New System.Drawing.Size(158, 22)
        Me.ctxAddressBook_View_ToolBar_DockToLeft.Text = "Dock to Left"
        Me.ctxAddressBook_View_ToolBar_DockToLeft.Visible = False
        '
        'ctxAddressBook_View_ToolBar_DockToRight
        '
        Me.ctxAddressBook_View_ToolBar_DockToRight.Name = "ctxAddressBook_View_ToolBar_DockToRight"
        Me.ctxAddressBook_View_ToolBar_DockToRight.Size = New System.Drawing.Size(158, 22)
        Me.ctxAddressBook_View_ToolBar_DockToRight.Text = "Dock to Right"
        Me.ctxAddressBook_View_ToolBar_DockToRight.Visible = False
        '
        'ctxAddressBook_View_Separator1
        '
        Me.ctxAddressBook_View_Separator1.Name = "ctxAddressBook_View_Separator1"
        Me.ctxAddressBook_View_Separator1.Size = New System.Drawing.Size(146, 6)
        '
        'ctxAddressBook_View_Columns
        '
        Me.ctxAddressBook_View_Columns.Image = My.Resources.Resources.table_header_preferences
        Me.ctxAddressBook_View_Columns.Name = "ctxAddressBook_View_Columns"
        Me.ctxAddressBook_View_Columns.Size = New System.Drawing.Size(149, 22)
        Me.ctxAddressBook_View_Columns.Text = "&Columns..."
        '
        'ctxAddressBook_GotoFrontendSeparator
        '
        Me.ctxAddressBook_GotoFrontendSeparator.Name = "ctxAddressBook_GotoFrontendSeparator"
        Me.ctxAddressBook_GotoFrontendSeparator.Size = New System.Drawing.Size(151, 6)
        Me.ctxAddressBook_GotoFrontendSeparator.Visible = False
        '
        'ctxAddressBook_GotoFrontend
        '
        Me.ctxAddressBook_GotoFrontend.Image = My.Resources.Resources.earth_next
        Me.ctxAddressBook_GotoFrontend.Name = "ctxAddressBook_GotoFrontend"
        Me.ctxAddressBook_GotoFrontend.Size = New System.Drawing.Size(154, 22)
        Me.ctxAddressBook_GotoFrontend.Text = "Go to Frontend"
        Me.ctxAddressBook_GotoFrontend.Visible = False
        '
        'imlImages
        '
        Me.imlImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.imlImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.imlImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'ctxSendAction
        '
        Me.ctxSendAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxSendAction_WakeUp, Me.ctxSendAction_Shutdown, Me.ctxSendAction_Restart, Me.ctxSendAction_LogOff, Me.ToolStripSeparator2, Me.ctxSendAction_Message})
        Me.ctxSendAction.Name = "ctxSendAction"
        Me.ctxSendAction.Size = New System.Drawing.Size(169, 120)
        '
        'ctxSendAction_WakeUp
        '
        Me.ctxSendAction_WakeUp.Name = "ctxSendAction_WakeUp"
        Me.ctxSendAction_WakeUp.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.ctxSendAction_WakeUp.Size = New System.Drawing.Size(168, 22)
        Me.ctxSendAction_WakeUp.Text = "Wake-Up"
        '
        'ctxSendAction_Shutdown
        '
        Me.ctxSendAction_Shutdown.Name = "ctxSendAction_Shutdown"
        Me.ctxSendAction_Shutdown.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.ctxSendAction_Shutdown.Size = New System.Drawing.Size(168, 22)
        Me.ctxSendAction_Shutdown.Text = "Shutdown"
        '
        'ctxSendAction_Restart
        '
        Me.ctxSendAction_Restart.Name = "ctxSendAction_Restart"
        Me.ctxSendAction_Restart.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.ctxSendAction_Restart.Size = New System.Drawing.Size(168, 22)
        Me.ctxSendAction_Restart.Text = "Restart"
        '
        'ctxSendAction_LogOff
        '
        Me.ctxSendAction_LogOff.Name = "ctxSendAction_LogOff"
        Me.ctxSendAction_LogOff.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.ctxSendAction_LogOff.Size = New System.Drawing.Size(168, 22)
        Me.ctxSendAction_LogOff.Text = "Log-Off"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(165, 6)
        '
        'ctxSendAction_Message
        '
        Me.ctxSendAction_Message.Name = "ctxSendAction_Message"
        Me.ctxSendAction_Message.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.ctxSendAction_Message.Size = New System.Drawing.Size(168, 22)
        Me.ctxSendAction_Message.Text = "Message"
        '
        'tmrMinimiseOnStartup
        '
        Me.tmrMinimiseOnStartup.Interval = 150
        '
        'tbrMain_Separator1
        '
        Me.tbrMain_Separator1.Name = "tbrMain_Separator1"
        Me.tbrMain_Separator1.Size = New System.Drawing.Size(6, 25)
        Me.tbrMain_Separator1.Visible = False
        '
        'tbrMain_Separator2
        '
        Me.tbrMain_Separator2.Name = "tbrMain_Separator2"
        Me.tbrMain_Separator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbrMain_Action
        '
        Me.tbrMain_Action.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_Action_WakeUp, Me.tbrMain_Action_LogOff, Me.tbrMain_Action_Restart, Me.tbrMain_Action_Shutdown, Me.tbrMain_Action_Seperator1, Me.tbrMain_Action_Custom})
        Me.tbrMain_Action.Enabled = False
        Me.tbrMain_Action.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_Action.Margin = New System.Windows.Forms.Padding(0, 1, 1, 2)
        Me.tbrMain_Action.Name = "tbrMain_Action"
        Me.tbrMain_Action.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.tbrMain_Action.Size = New System.Drawing.Size(49, 22)
        Me.tbrMain_Action.Text = "Send"
        Me.tbrMain_Action.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'tbrMain_Action_WakeUp
        '
        Me.tbrMain_Action_WakeUp.Image = My.Resources.Resources.alarmclock1
        Me.tbrMain_Action_WakeUp.Name = "tbrMain_Action_WakeUp"
        Me.tbrMain_Action_WakeUp.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.tbrMain_Action_WakeUp.Size = New System.Drawing.Size(168, 22)
        Me.tbrMain_Action_WakeUp.Tag = "WakeUp"
        Me.tbrMain_Action_WakeUp.Text = "Wake-Up"
        Me.tbrMain_Action_WakeUp.ToolTipText = "Send a Wake-Up message to the checkmarked devices"
        '
        'tbrMain_Action_LogOff
        '
        Me.tbrMain_Action_LogOff.Image = My.Resources.Resources.door_exit
        Me.tbrMain_Action_LogOff.Name = "tbrMain_Action_LogOff"
        Me.tbrMain_Action_LogOff.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.tbrMain_Action_LogOff.Size = New System.Drawing.Size(168, 22)
        Me.tbrMain_Action_LogOff.Tag = "LogOff"
        Me.tbrMain_Action_LogOff.Text = "Log-Off"
        Me.tbrMain_Action_LogOff.ToolTipText = "Send a Log-Off message to the checkmarked devices"
        '
        'tbrMain_Action_Restart
        '
        Me.tbrMain_Action_Restart.Name = "tbrMain_Action_Restart"
        Me.tbrMain_Action_Restart.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tbrMain_Action_Restart.Size = New System.Drawing.Size(168, 22)
        Me.tbrMain_Action_Restart.Tag = "Restart"
        Me.tbrMain_Action_Restart.Text = "Restart"
        Me.tbrMain_Action_Restart.ToolTipText = "Send a Restart message to the checkmarked devices"
        '
        'tbrMain_Action_Shutdown
        '
        Me.tbrMain_Action_Shutdown.Image = My.Resources.Resources.moon_half
        Me.tbrMain_Action_Shutdown.Name = "tbrMain_Action_Shutdown"
        Me.tbrMain_Action_Shutdown.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.tbrMain_Action_Shutdown.Size = New System.Drawing.Size(168, 22)
        Me.tbrMain_Action_Shutdown.Tag = "Shutdown"
        Me.tbrMain_Action_Shutdown.Text = "Shutdown"
        Me.tbrMain_Action_Shutdown.ToolTipText = "Send a Shutdown message to the checkmarked devices"
        '
        'tbrMain_Action_Seperator1
        '
        Me.tbrMain_Action_Seperator1.Name = "tbrMain_Action_Seperator1"
        Me.tbrMain_Action_Seperator1.Size = New System.Drawing.Size(165, 6)
        '
        'tbrMain_Action_Custom
        '
        Me.tbrMain_Action_Custom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_Action_Custom_Separator1, Me.tbrMain_Action_Custom_EditList})
        Me.tbrMain_Action_Custom.Name = "tbrMain_Action_Custom"
        Me.tbrMain_Action_Custom.Size = New System.Drawing.Size(168, 22)
        Me.tbrMain_Action_Custom.Text = "Custom"
        Me.tbrMain_Action_Custom.ToolTipText = "Send a custom action to the checkmarked devices"
        '
        'tbrMain_Action_Custom_Separator1
        '
        Me.tbrMain_Action_Custom_Separator1.Name = "tbrMain_Action_Custom_Separator1"
        Me.tbrMain_Action_Custom_Separator1.Size = New System.Drawing.Size(164, 6)
        '
        'tbrMain_Action_Custom_EditList
        '
        Me.tbrMain_Action_Custom_EditList.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbrMain_Action_Custom_EditList.Image = My.Resources.Resources.gearwheel_edit
        Me.tbrMain_Action_Custom_EditList.Name = "tbrMain_Action_Custom_EditList"
        Me.tbrMain_Action_Custom_EditList.ShortcutKeys = System.Windows.Forms.Keys.None
        Me.tbrMain_Action_Custom_EditList.Size = New System.Drawing.Size(167, 22)
        Me.tbrMain_Action_Custom_EditList.Text = "Edit List..."
        Me.tbrMain_Action_Custom_EditList.ToolTipText = "Edit the Custom Actions list..."
        '
        'tbrMain
        '
        Me.tbrMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbrMain.AutoSize = False
        Me.tbrMain.Dock = System.Windows.Forms.DockStyle.None
        Me.tbrMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbrMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_AddEntry, Me.tbrMain_EditEntry, Me.tbrMain_RemoveEntry, Me.tbrMain_Separator1, Me.tbrMain_Instrumentation, Me.tbrMain_Separator3, Me.tbrMain_AddressBooks, Me.tbrMain_AddressBooksManage, Me.tbrMain_AddressBooksSeparator, Me.tbrMain_CustomActions, Me.tbrMain_Menu, Me.tbrMain_Separator2, Me.tbrMain_About, Me.tbrMain_Help, Me.tbrMain_Separator4, Me.tbrMain_Action})
        Me.tbrMain.Location = New System.Drawing.Point(0, -2)
        Me.tbrMain.Name = "tbrMain"
        Me.tbrMain.Size = New System.Drawing.Size(429, 25)
        Me.tbrMain.Stretch = True
        Me.tbrMain.TabIndex = 1
        Me.tbrMain.Text = "MainToolbar"
        '
        'tbrMain_AddEntry
        '
        Me.tbrMain_AddEntry.BackColor = System.Drawing.Color.White
        Me.tbrMain_AddEntry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_AddEntry.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_AddEntry_AutoDiscovery, Me.tbrMain_AddEntry_Separator1, Me.tbrMain_AddEntry_Import, Me.tbrMain_AddEntry_Export})
        Me.tbrMain_AddEntry.Image = My.Resources.Resources.book_add
        Me.tbrMain_AddEntry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_AddEntry.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.tbrMain_AddEntry.Name = "tbrMain_AddEntry"
        Me.tbrMain_AddEntry.Size = New System.Drawing.Size(32, 22)
        Me.tbrMain_AddEntry.Text = "Add Entry"
        Me.tbrMain_AddEntry.ToolTipText = "Add a new entry to the address book... [Key: Ctrl+N]"
        '
        'tbrMain_AddEntry_AutoDiscovery
        '
        Me.tbrMain_AddEntry_AutoDiscovery.Image = My.Resources.Resources.plug_lan1
        Me.tbrMain_AddEntry_AutoDiscovery.Name = "tbrMain_AddEntry_AutoDiscovery"
        Me.tbrMain_AddEntry_AutoDiscovery.ShortcutKeyDisplayString = "F3"
        Me.tbrMain_AddEntry_AutoDiscovery.Size = New System.Drawing.Size(184, 22)
        Me.tbrMain_AddEntry_AutoDiscovery.Text = "Auto-Discovery..."
        Me.tbrMain_AddEntry_AutoDiscovery.ToolTipText = "Try and auto-discover devices that are connected to the network... [Key: F3]"
        '
        'tbrMain_AddEntry_Separator1
        '
        Me.tbrMain_AddEntry_Separator1.Name = "tbrMain_AddEntry_Separator1"
        Me.tbrMain_AddEntry_Separator1.Size = New System.Drawing.Size(181, 6)
        '
        'tbrMain_AddEntry_Import
        '
        Me.tbrMain_AddEntry_Import.Image = My.Resources.Resources.document_empty_refresh
        Me.tbrMain_AddEntry_Import.Name = "tbrMain_AddEntry_Import"
        Me.tbrMain_AddEntry_Import.Size = New System.Drawing.Size(184, 22)
        Me.tbrMain_AddEntry_Import.Text = "Import..."
        Me.tbrMain_AddEntry_Import.ToolTipText = "Import a previously-exported list of devices (use Backup Restore for true backup" &
            " and restoration)..."
        '
        'tbrMain_AddEntry_Export
        '
        Me.tbrMain_AddEntry_Export.Enabled = False
        Me.tbrMain_AddEntry_Export.Name = "tbrMain_AddEntry_Export"
        Me.tbrMain_AddEntry_Export.Size = New System.Drawing.Size(184, 22)
        Me.tbrMain_AddEntry_Export.Text = "Export..."
        Me.tbrMain_AddEntry_Export.ToolTipText = "Export the currently selected (NOT checked!) devices to a file (use Backup Restor" &
            "e for true backup and restoration)..."
        '
        'tbrMain_EditEntry
        '
        Me.tbrMain_EditEntry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_EditEntry.Enabled = False
        Me.tbrMain_EditEntry.Image = My.Resources.Resources.book_edit
        Me.tbrMain_EditEntry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_EditEntry.Name = "tbrMain_EditEntry"
        Me.tbrMain_EditEntry.Size = New System.Drawing.Size(23, 22)
        Me.tbrMain_EditEntry.Text = "Edit"
        Me.tbrMain_EditEntry.ToolTipText = "Edit the selected address book entry... [Key: Ctrl+E]"
        '
        'tbrMain_RemoveEntry
        '
        Me.tbrMain_RemoveEntry.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_RemoveEntry.Enabled = False
        Me.tbrMain_RemoveEntry.Image = My.Resources.Resources.book_delete
        Me.tbrMain_RemoveEntry.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_RemoveEntry.Name = "tbrMain_RemoveEntry"
        Me.tbrMain_RemoveEntry.Size = New System.Drawing.Size(23, 22)
        Me.tbrMain_RemoveEntry.Text = "Remove"
        Me.tbrMain_RemoveEntry.ToolTipText = "Removes all of the selected entries from the address book [Key: Delete]"
        '
        'tbrMain_Instrumentation
        '
        Me.tbrMain_Instrumentation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_Instrumentation.Enabled = False
        Me.tbrMain_Instrumentation.Image = My.Resources.Resources.chart_spline
        Me.tbrMain_Instrumentation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_Instrumentation.Name = "tbrMain_Instrumentation"
        Me.tbrMain_Instrumentation.Size = New System.Drawing.Size(23, 22)
        Me.tbrMain_Instrumentation.Text = "Instrumentation"
        Me.tbrMain_Instrumentation.ToolTipText = "Display indepth instrumentation for the selected devices..."
        Me.tbrMain_Instrumentation.Visible = False
        '
        'tbrMain_Separator3
        '
        Me.tbrMain_Separator3.Name = "tbrMain_Separator3"
        Me.tbrMain_Separator3.Size = New System.Drawing.Size(6, 25)
        '
        'tbrMain_AddressBooks
        '
        Me.tbrMain_AddressBooks.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tbrMain_AddressBooks.Name = "tbrMain_AddressBooks"
        Me.tbrMain_AddressBooks.Size = New System.Drawing.Size(121, 25)
        Me.tbrMain_AddressBooks.Sorted = True
        Me.tbrMain_AddressBooks.Visible = False
        '
        'tbrMain_AddressBooksManage
        '
        Me.tbrMain_AddressBooksManage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_AddressBooksManage.Image = My.Resources.Resources.book_options
        Me.tbrMain_AddressBooksManage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_AddressBooksManage.Name = "tbrMain_AddressBooksManage"
        Me.tbrMain_AddressBooksManage.Size = New System.Drawing.Size(23, 22)
        Me.tbrMain_AddressBooksManage.Text = "Manage Address Books"
        Me.tbrMain_AddressBooksManage.ToolTipText = "Manage the Address Books..."
        Me.tbrMain_AddressBooksManage.Visible = False
        '
        'tbrMain_AddressBooksSeparator
        '
        Me.tbrMain_AddressBooksSeparator.Name = "tbrMain_AddressBooksSeparator"
        Me.tbrMain_AddressBooksSeparator.Size = New System.Drawing.Size(6, 25)
        Me.tbrMain_AddressBooksSeparator.Visible = False
        '
        'tbrMain_CustomActions
        '
        Me.tbrMain_CustomActions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_CustomActions.Image = My.Resources.Resources.gearwheels
        Me.tbrMain_CustomActions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_CustomActions.Name = "tbrMain_CustomActions"
        Me.tbrMain_CustomActions.Size = New System.Drawing.Size(23, 22)
        Me.tbrMain_CustomActions.Text = "Custom Actions"
        Me.tbrMain_CustomActions.ToolTipText = "Display the custom action editor..."
        '
        'tbrMain_Menu
        '
        Me.tbrMain_Menu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_Menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_Menu_Log, Me.tbrMain_Menu_BackupRestore, Me.tbrMain_Menu_CheckForUpdate, Me.tbrMain_LanguageSeparator1, Me.tbrMain_LanguageEditor, Me.tbrMain_Menu_EditionsSeparator1, Me.tbrMain_Menu_PortableMode, Me.tbrMain_Menu_EditionsSeparator2, Me.tbrMain_Menu_Editions, Me.tbrMain_Menu_DeveloperSeparator, Me.tbrMain_Menu_Developer})
        Me.tbrMain_Menu.Image = My.Resources.Resources.clipboard_checks
        Me.tbrMain_Menu.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_Menu.Name = "tbrMain_Menu"
        Me.tbrMain_Menu.Size = New System.Drawing.Size(32, 22)
        Me.tbrMain_Menu.Text = "Settings"
        Me.tbrMain_Menu.ToolTipText = "Display the Settings window or view additional options... [Key: F6]"
        '
        'tbrMain_Menu_Log
        '
        Me.tbrMain_Menu_Log.Name = "tbrMain_Menu_Log"
        Me.tbrMain_Menu_Log.ShortcutKeyDisplayString = "F12"
        Me.tbrMain_Menu_Log.Size = New System.Drawing.Size(202, 22)
        Me.tbrMain_Menu_Log.Text = "Log..."
        '
        'tbrMain_Menu_BackupRestore
        '
        Me.tbrMain_Menu_BackupRestore.Image = My.Resources.Resources.floppy_disks1
        Me.tbrMain_Menu_BackupRestore.Name = "tbrMain_Menu_BackupRestore"
        Me.tbrMain_Menu_BackupRestore.ShortcutKeyDisplayString = "F10"
        Me.tbrMain_Menu_BackupRestore.Size = New System.Drawing.Size(202, 22)
        Me.tbrMain_Menu_BackupRestore.Text = "Backup && Restore..."
        Me.tbrMain_Menu_BackupRestore.ToolTipText = "Display the backup and restore dialog... [Key: F10]"
        '
        'tbrMain_Menu_CheckForUpdate
        '
        Me.tbrMain_Menu_CheckForUpdate.Name = "tbrMain_Menu_CheckForUpdate"
        Me.tbrMain_Menu_CheckForUpdate.ShortcutKeyDisplayString = "F11"
        Me.tbrMain_Menu_CheckForUpdate.Size = New System.Drawing.Size(202, 22)
        Me.tbrMain_Menu_CheckForUpdate.Text = "Check for &Update..."
        Me.tbrMain_Menu_CheckForUpdate.ToolTipText = "Check for any updates to WoLEX... [Key: F11]"
        '
        'tbrMain_LanguageSeparator1
        '
        Me.tbrMain_LanguageSeparator1.Name = "tbrMain_LanguageSeparator1"
        Me.tbrMain_LanguageSeparator1.Size = New System.Drawing.Size(199, 6)
        '
        'tbrMain_LanguageEditor
        '
        Me.tbrMain_LanguageEditor.Name = "tbrMain_LanguageEditor"
        Me.tbrMain_LanguageEditor.Size = New System.Drawing.Size(202, 22)
        Me.tbrMain_LanguageEditor.Text = "Language Editor..."
        '
        'tbrMain_Menu_EditionsSeparator1
        '
        Me.tbrMain_Menu_EditionsSeparator1.Name = "tbrMain_Menu_EditionsSeparator1"
        Me.tbrMain_Menu_EditionsSeparator1.Size = New System.Drawing.Size(199, 6)
        '
        'tbrMain_Menu_PortableMode
        '
        Me.tbrMain_Menu_PortableMode.Image = My.Resources.Resources.hard_drive1
        Me.tbrMain_Menu_PortableMode.Name = "tbrMain_Menu_PortableMode"
        Me.tbrMain_Menu_PortableMode.Size = New System.Drawing.Size(202, 22)
        Me.tbrMain_Menu_PortableMode.Text = "Enable Portable Mode"
        '
        'tbrMain_Menu_EditionsSeparator2
        '
        Me.tbrMain_Menu_EditionsSeparator2.Name = "tbrMain_Menu_EditionsSeparator2"
        Me.tbrMain_Menu_EditionsSeparator2.Size = New System.Drawing.Size(199, 6)
        '
        'tbrMain_Menu_Editions
        '
        Me.tbrMain_Menu_Editions.Name = "tbrMain_Menu_Editions"
        Me.tbrMain_Menu_Editions.Size = New System.Drawing.Size(202, 22)
        Me.tbrMain_Menu_Editions.Text = "Editions..."
        '
        'tbrMain_Menu_DeveloperSeparator
        '
        Me.tbrMain_Menu_DeveloperSeparator.Name = "tbrMain_Menu_DeveloperSeparator"
        Me.tbrMain_Menu_DeveloperSeparator.Size = New System.Drawing.Size(199, 6)
        Me.tbrMain_Menu_DeveloperSeparator.Visible = False
        '
        'tbrMain_Menu_Developer
        '
        Me.tbrMain_Menu_Developer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbrMain_Menu_Developer_NotificationTest})
        Me.tbrMain_Menu_Developer.Name = "tbrMain_Menu_Developer"
        Me.tbrMain_Menu_Developer.Size = New System.Drawing.Size(202, 22)
        Me.tbrMain_Menu_Developer.Text = "Developer"
        Me.tbrMain_Menu_Developer.Visible = False
        '
        'tbrMain_Menu_Developer_NotificationTest
        '
        Me.tbrMain_Menu_Developer_NotificationTest.Name = "tbrMain_Menu_Developer_NotificationTest"
        Me.tbrMain_Menu_Developer_NotificationTest.Size = New System.Drawing.Size(160, 22)
        Me.tbrMain_Menu_Developer_NotificationTest.Text = "Notification Test"
        Me.tbrMain_Menu_Developer_NotificationTest.ToolTipText = "Test the notification system by displaying a notification"
        '
        'tbrMain_About
        '
        Me.tbrMain_About.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_About.Image = My.Resources.Resources.speech_balloon_answer
        Me.tbrMain_About.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_About.Name = "tbrMain_About"
        Me.tbrMain_About.Size = New System.Drawing.Size(23, 22)
        Me.tbrMain_About.Text = "Information"
        Me.tbrMain_About.ToolTipText = "Display application information..."
        '
        'tbrMain_Help
        '
        Me.tbrMain_Help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbrMain_Help.Image = My.Resources.Resources.question
        Me.tbrMain_Help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbrMain_Help.Name = "tbrMain_Help"
        Me.tbrMain_Help.Size = New System.Drawing.Size(23, 22)
        Me.tbrMain_Help.Text = "Help"
        Me.tbrMain_Help.ToolTipText = "Display the online application documentation... [Key: F1]"
        '
        'tbrMain_Separator4
        '
        Me.tbrMain_Separator4.Name = "tbrMain_Separator4"
        Me.tbrMain_Separator4.Size = New System.Drawing.Size(6, 25)
        '
        'lvwAddressBook
        '
        Me.lvwAddressBook.AllowColumnReorder = True
        Me.lvwAddressBook.AlternateLineColor = System.Drawing.Color.Empty
        Me.lvwAddressBook.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvwAddressBook.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvwAddressBook.CheckBoxes = True
        Me.lvwAddressBook.ContextMenuStrip = Me.ctxAddressBook
        Me.lvwAddressBook.DoubleClickAction = FW.Forms.Controls.ListView.DoubleClickActionFlag.None
        Me.lvwAddressBook.FullRowSelect = True
        Me.lvwAddressBook.HideSelection = False
        Me.lvwAddressBook.InsertionMarkColor = System.Drawing.SystemColors.HotTrack
        Me.lvwAddressBook.Location = New System.Drawing.Point(2, 26)
        Me.lvwAddressBook.Name = "lvwAddressBook"
        Me.lvwAddressBook.ShowItemToolTips = True
        Me.lvwAddressBook.Size = New System.Drawing.Size(481, 190)
        Me.lvwAddressBook.SmallImageList = Me.imlImages
        Me.lvwAddressBook.TabIndex = 0
        Me.lvwAddressBook.UseCompatibleStateImageBehavior = False
        Me.lvwAddressBook.View = System.Windows.Forms.View.Details
        '
        'graNoEntries
        '
        Me.graNoEntries.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.graNoEntries.BorderColor = System.Drawing.Color.Black
        Me.graNoEntries.Controls.Add(Me.busyNoEntries_SyncNow)
        Me.graNoEntries.Controls.Add(Me.lnkNoEntries_SyncNow)
        Me.graNoEntries.Controls.Add(Me.labNoEntries_RemoteAddressBook)
        Me.graNoEntries.Controls.Add(Me.labNoEntries_Title)
        Me.graNoEntries.Controls.Add(Me.picNoEntries_AddEntry)
        Me.graNoEntries.Controls.Add(Me.labNoEntries_Body)
        Me.graNoEntries.EndColor = System.Drawing.SystemColors.ControlLightLight
        Me.graNoEntries.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graNoEntries.Location = New System.Drawing.Point(1, 23)
        Me.graNoEntries.Name = "graNoEntries"
        Me.graNoEntries.Size = New System.Drawing.Size(486, 241)
        Me.graNoEntries.StartColor = System.Drawing.Color.LightSteelBlue
        Me.graNoEntries.TabIndex = 3
        '
        'busyNoEntries_SyncNow
        '
        Me.busyNoEntries_SyncNow.AnimationInterval = 60
        Me.busyNoEntries_SyncNow.BackColor = System.Drawing.Color.White
        Me.busyNoEntries_SyncNow.BackTheme = FW.Themes.AccentedColor.Magenta
        Me.busyNoEntries_SyncNow.Direction = FW.Forms.Controls.Metro.MetroBusy.DirectionFlag.Forwards
        Me.busyNoEntries_SyncNow.ForeColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.busyNoEntries_SyncNow.ForeTheme = FW.Themes.AccentedColor.Yellow
        Me.busyNoEntries_SyncNow.Location = New System.Drawing.Point(173, 219)
        Me.busyNoEntries_SyncNow.Name = "busyNoEntries_SyncNow"
        Me.busyNoEntries_SyncNow.SegmentInactiveTheme = FW.Themes.AccentedColor.Gray
        Me.busyNoEntries_SyncNow.Segments = 12
        Me.busyNoEntries_SyncNow.Size = New System.Drawing.Size(144, 3)
        Me.busyNoEntries_SyncNow.StyleEffect = FW.Forms.Controls.Metro.MetroBusy.StyleEffectFlag.Star
        Me.busyNoEntries_SyncNow.TabIndex = 10
        Me.ToolTip.SetToolTip(Me.busyNoEntries_SyncNow, "Busy; please wait...")
        Me.busyNoEntries_SyncNow.Visible = False
        '
        'lnkNoEntries_SyncNow
        '
        Me.lnkNoEntries_SyncNow.AutoSize = True
        Me.lnkNoEntries_SyncNow.BackColor = System.Drawing.Color.Transparent
        Me.lnkNoEntries_SyncNow.Location = New System.Drawing.Point(168, 200)
        Me.lnkNoEntries_SyncNow.Name = "lnkNoEntries_SyncNow"
        Me.lnkNoEntries_SyncNow.Size = New System.Drawing.Size(156, 13)
        Me.lnkNoEntries_SyncNow.TabIndex = 9
        Me.lnkNoEntries_SyncNow.TabStop = True
        Me.lnkNoEntries_SyncNow.Text = "Synchronise Address Book now"
        Me.ToolTip.SetToolTip(Me.lnkNoEntries_SyncNow, "Synchronise the address book with the remote version")
        '
        'labNoEntries_RemoteAddressBook
        '
        Me.labNoEntries_RemoteAddressBook.BackColor = System.Drawing.Color.Transparent
        Me.labNoEntries_RemoteAddressBook.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNoEntries_RemoteAddressBook.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labNoEntries_RemoteAddressBook.Location = New System.Drawing.Point(87, 145)
        Me.labNoEntries_RemoteAddressBook.Name = "labNoEntries_RemoteAddressBook"
        Me.labNoEntries_RemoteAddressBook.Size = New System.Drawing.Size(349, 45)
        Me.labNoEntries_RemoteAddressBook.TabIndex = 8
        Me.labNoEntries_RemoteAddressBook.Text = "This is a Remote address book; that is, it is synchronised with a remote server. " &
    "Click below to perform a synchronisation to get the latest version."
        Me.labNoEntries_RemoteAddressBook.ThemeColor = FW.Themes.AccentedColor.SteelBlue
        '
        'labNoEntries_Title
        '
        Me.labNoEntries_Title.BackColor = System.Drawing.Color.Transparent
        Me.labNoEntries_Title.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNoEntries_Title.Location = New System.Drawing.Point(86, 17)
        Me.labNoEntries_Title.Name = "labNoEntries_Title"
        Me.labNoEntries_Title.Size = New System.Drawing.Size(286, 23)
        Me.labNoEntries_Title.TabIndex = 4
        Me.labNoEntries_Title.Text = "Address Book"
        Me.labNoEntries_Title.ThemeColor = FW.Themes.AccentedColor.Yellow
        '
        'picNoEntries_AddEntry
        '
        Me.picNoEntries_AddEntry.BackColor = System.Drawing.Color.Transparent
        Me.picNoEntries_AddEntry.Image = My.Resources.Resources.arrow2_up_left
        Me.picNoEntries_AddEntry.Location = New System.Drawing.Point(10, -5)
        Me.picNoEntries_AddEntry.Name = "picNoEntries_AddEntry"
        Me.picNoEntries_AddEntry.Size = New System.Drawing.Size(64, 64)
        Me.picNoEntries_AddEntry.TabIndex = 7
        Me.picNoEntries_AddEntry.TabStop = False
        '
        'labNoEntries_Body
        '
        Me.labNoEntries_Body.BackColor = System.Drawing.Color.Transparent
        Me.labNoEntries_Body.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labNoEntries_Body.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labNoEntries_Body.Location = New System.Drawing.Point(87, 42)
        Me.labNoEntries_Body.Name = "labNoEntries_Body"
        Me.labNoEntries_Body.Size = New System.Drawing.Size(349, 92)
        Me.labNoEntries_Body.TabIndex = 5
        Me.labNoEntries_Body.Text = resources.GetString("labNoEntries_Body.Text")
        Me.labNoEntries_Body.ThemeColor = FW.Themes.AccentedColor.SteelBlue
        '
        'WindowSizer2
        '
        Me.WindowSizer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WindowSizer2.BackColor = System.Drawing.SystemColors.Window
        Me.WindowSizer2.Location = New System.Drawing.Point(482, 23)
        Me.WindowSizer2.Name = "WindowSizer2"
        Me.WindowSizer2.Size = New System.Drawing.Size(3, 197)
        Me.WindowSizer2.TabIndex = 9
        '
        'SystemMenu
        '
        Me.SystemMenu.ParentForm = Me
        '
        'splitContainer
        '
        Me.splitContainer.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.splitContainer.BackColor = System.Drawing.SystemColors.Window
        Me.splitContainer.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.splitContainer.Location = New System.Drawing.Point(1, 1)
        Me.splitContainer.Name = "splitContainer"
        Me.splitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitContainer.Panel1
        '
        Me.splitContainer.Panel1.Controls.Add(Me.labAddressBookIsReadOnly)
        Me.splitContainer.Panel1.Controls.Add(Me.lvwAddressBook)
        Me.splitContainer.Panel1.Controls.Add(Me.tbrMain)
        '
        'splitContainer.Panel2
        '
        Me.splitContainer.Panel2.Controls.Add(Me.graInstrumentation)
        Me.splitContainer.Size = New System.Drawing.Size(484, 267)
        Me.splitContainer.SplitterDistance = 218
        Me.splitContainer.TabIndex = 4
        '
        'labAddressBookIsReadOnly
        '
        Me.labAddressBookIsReadOnly.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labAddressBookIsReadOnly.BackColor = System.Drawing.Color.Transparent
        Me.labAddressBookIsReadOnly.Cursor = System.Windows.Forms.Cursors.Hand
        Me.labAddressBookIsReadOnly.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labAddressBookIsReadOnly.IgnoreTextFlags = True
        Me.labAddressBookIsReadOnly.Location = New System.Drawing.Point(422, 197)
        Me.labAddressBookIsReadOnly.Name = "labAddressBookIsReadOnly"
        Me.labAddressBookIsReadOnly.Size = New System.Drawing.Size(62, 17)
        Me.labAddressBookIsReadOnly.TabIndex = 2
        Me.labAddressBookIsReadOnly.Text = "read only"
        Me.labAddressBookIsReadOnly.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.labAddressBookIsReadOnly.ThemeColor = FW.Themes.AccentedColor.Tomato
        Me.ToolTip.SetToolTip(Me.labAddressBookIsReadOnly, resources.GetString("labAddressBookIsReadOnly.ToolTip"))
        Me.labAddressBookIsReadOnly.Visible = False
        '
        'graInstrumentation
        '
        Me.graInstrumentation.BorderHighlight = System.Drawing.SystemColors.ControlDark
        Me.graInstrumentation.BorderLowlight = System.Drawing.SystemColors.ControlLightLight
        Me.graInstrumentation.ContextMenuStrip = Me.ctxInstrumentation
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_NetOutValue)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_NetOut)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_NetInValue)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_NetIn)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_CpuUsageValue)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_CpuUsage)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_CpuFreqValue)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_CpuFreq)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_WriteIoValue)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_WriteIo)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_ReadIoValue)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_ReadIo)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_ProcessesValue)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_Processes)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_UptimeValue)
        Me.graInstrumentation.Controls.Add(Me.labInstrumentation_Uptime)
        Me.graInstrumentation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.graInstrumentation.EndColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.graInstrumentation.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.graInstrumentation.Location = New System.Drawing.Point(0, 0)
        Me.graInstrumentation.MiddleColor = System.Drawing.SystemColors.ScrollBar
        Me.graInstrumentation.Name = "graInstrumentation"
        Me.graInstrumentation.Size = New System.Drawing.Size(484, 45)
        Me.graInstrumentation.StartColor = System.Drawing.SystemColors.Window
        Me.graInstrumentation.TabIndex = 0
        Me.graInstrumentation.TitleColor = System.Drawing.SystemColors.ControlText
        Me.graInstrumentation.TitleFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'ctxInstrumentation
        '
        Me.ctxInstrumentation.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxInstrumentation_Active, Me.ctxInstrumentation_UpdateRate})
        Me.ctxInstrumentation.Name = "ctxInstrumentation"
        Me.ctxInstrumentation.Size = New System.Drawing.Size(139, 48)
        '
        'ctxInstrumentation_Active
        '
        Me.ctxInstrumentation_Active.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxInstrumentation_Active_Uptime, Me.ctxInstrumentation_Active_Processes, Me.ctxInstrumentation_Active_ReadIO, Me.ctxInstrumentation_Active_WriteIO, Me.ctxInstrumentation_Active_CpuFrequency, Me.ctxInstrumentation_Active_CpuUsage, Me.ctxInstrumentation_Active_NetworkIn, Me.ctxInstrumentation_Active_NetworkOut})
        Me.ctxInstrumentation_Active.Image = My.Resources.Resources.check1
        Me.ctxInstrumentation_Active.Name = "ctxInstrumentation_Active"
        Me.ctxInstrumentation_Active.Size = New System.Drawing.Size(138, 22)
        Me.ctxInstrumentation_Active.Text = "Active"
        '
        'ctxInstrumentation_Active_Uptime
        '
        Me.ctxInstrumentation_Active_Uptime.Image = My.Resources.Resources.clock1
        Me.ctxInstrumentation_Active_Uptime.Name = "ctxInstrumentation_Active_Uptime"
        Me.ctxInstrumentation_Active_Uptime.Size = New System.Drawing.Size(155, 22)
        Me.ctxInstrumentation_Active_Uptime.Text = "Uptime"
        '
        'ctxInstrumentation_Active_Processes
        '
        Me.ctxInstrumentation_Active_Processes.Name = "ctxInstrumentation_Active_Processes"
        Me.ctxInstrumentation_Active_Processes.Size = New System.Drawing.Size(155, 22)
        Me.ctxInstrumentation_Active_Processes.Text = "Processes"
        '
        'ctxInstrumentation_Active_ReadIO
        '
        Me.ctxInstrumentation_Active_ReadIO.Image = My.Resources.Resources.hard_drive1
        Me.ctxInstrumentation_Active_ReadIO.Name = "ctxInstrumentation_Active_ReadIO"
        Me.ctxInstrumentation_Active_ReadIO.Size = New System.Drawing.Size(155, 22)
        Me.ctxInstrumentation_Active_ReadIO.Text = "Read I/O"
        '
        'ctxInstrumentation_Active_WriteIO
        '
        Me.ctxInstrumentation_Active_WriteIO.Name = "ctxInstrumentation_Active_WriteIO"
        Me.ctxInstrumentation_Active_WriteIO.Size = New System.Drawing.Size(155, 22)
        Me.ctxInstrumentation_Active_WriteIO.Text = "Write I/O"
        '
        'ctxInstrumentation_Active_CpuFrequency
        '
        Me.ctxInstrumentation_Active_CpuFrequency.Image = My.Resources.Resources.cpu1
        Me.ctxInstrumentation_Active_CpuFrequency.Name = "ctxInstrumentation_Active_CpuFrequency"
        Me.ctxInstrumentation_Active_CpuFrequency.Size = New System.Drawing.Size(155, 22)
        Me.ctxInstrumentation_Active_CpuFrequency.Text = "CPU Frequency"
        '
        'ctxInstrumentation_Active_CpuUsage
        '
        Me.ctxInstrumentation_Active_CpuUsage.Name = "ctxInstrumentation_Active_CpuUsage"
        Me.ctxInstrumentation_Active_CpuUsage.Size = New System.Drawing.Size(155, 22)
        Me.ctxInstrumentation_Active_CpuUsage.Text = "CPU Usage"
        '
        'ctxInstrumentation_Active_NetworkIn
        '
        Me.ctxInstrumentation_Active_NetworkIn.Image = My.Resources.Resources.plug_lan1
        Me.ctxInstrumentation_Active_NetworkIn.Name = "ctxInstrumentation_Active_NetworkIn"
        Me.ctxInstrumentation_Active_NetworkIn.Size = New System.Drawing.Size(155, 22)
        Me.ctxInstrumentation_Active_NetworkIn.Text = "Network In"
        '
        'ctxInstrumentation_Active_NetworkOut
        '
        Me.ctxInstrumentation_Active_NetworkOut.Name = "ctxInstrumentation_Active_NetworkOut"
        Me.ctxInstrumentation_Active_NetworkOut.Size = New System.Drawing.Size(155, 22)
        Me.ctxInstrumentation_Active_NetworkOut.Text = "Network Out"
        '
        'ctxInstrumentation_UpdateRate
        '
        Me.ctxInstrumentation_UpdateRate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxInstrumentation_UpdateRate_100, Me.ctxInstrumentation_UpdateRate_200, Me.ctxInstrumentation_UpdateRate_500, Me.ctxInstrumentation_UpdateRate_1000, Me.ctxInstrumentation_UpdateRate_Separator1, Me.ctxInstrumentation_UpdateRate_2000, Me.ctxInstrumentation_UpdateRate_5000, Me.ctxInstrumentation_UpdateRate_10000})
        Me.ctxInstrumentation_UpdateRate.Image = My.Resources.Resources.stopwatch
        Me.ctxInstrumentation_UpdateRate.Name = "ctxInstrumentation_UpdateRate"
        Me.ctxInstrumentation_UpdateRate.Size = New System.Drawing.Size(138, 22)
        Me.ctxInstrumentation_UpdateRate.Text = "Update Rate"
        '
        'ctxInstrumentation_UpdateRate_100
        '
        Me.ctxInstrumentation_UpdateRate_100.Name = "ctxInstrumentation_UpdateRate_100"
        Me.ctxInstrumentation_UpdateRate_100.ShortcutKeyDisplayString = "100"
        Me.ctxInstrumentation_UpdateRate_100.Size = New System.Drawing.Size(231, 22)
        Me.ctxInstrumentation_UpdateRate_100.Text = "10 times/sec"
        '
        'ctxInstrumentation_UpdateRate_200
        '
        Me.ctxInstrumentation_UpdateRate_200.Name = "ctxInstrumentation_UpdateRate_200"
        Me.ctxInstrumentation_UpdateRate_200.ShortcutKeyDisplayString = "200"
        Me.ctxInstrumentation_UpdateRate_200.Size = New System.Drawing.Size(231, 22)
        Me.ctxInstrumentation_UpdateRate_200.Text = "5 times/sec"
        '
        'ctxInstrumentation_UpdateRate_500
        '
        Me.ctxInstrumentation_UpdateRate_500.Name = "ctxInstrumentation_UpdateRate_500"
        Me.ctxInstrumentation_UpdateRate_500.ShortcutKeyDisplayString = "500"
        Me.ctxInstrumentation_UpdateRate_500.Size = New System.Drawing.Size(231, 22)
        Me.ctxInstrumentation_UpdateRate_500.Text = "2 times/sec"
        '
        'ctxInstrumentation_UpdateRate_1000
        '
        Me.ctxInstrumentation_UpdateRate_1000.Name = "ctxInstrumentation_UpdateRate_1000"
        Me.ctxInstrumentation_UpdateRate_1000.ShortcutKeyDisplayString = "1000"
        Me.ctxInstrumentation_UpdateRate_1000.Size = New System.Drawing.Size(231, 22)
        Me.ctxInstrumentation_UpdateRate_1000.Text = "1 time/sec"
        '
        'ctxInstrumentation_UpdateRate_Separator1
        '
        Me.ctxInstrumentation_UpdateRate_Separator1.Name = "ctxInstrumentation_UpdateRate_Separator1"
        Me.ctxInstrumentation_UpdateRate_Separator1.Size = New System.Drawing.Size(228, 6)
        '
        'ctxInstrumentation_UpdateRate_2000
        '
        Me.ctxInstrumentation_UpdateRate_2000.Name = "ctxInstrumentation_UpdateRate_2000"
        Me.ctxInstrumentation_UpdateRate_2000.ShortcutKeyDisplayString = "2000"
        Me.ctxInstrumentation_UpdateRate_2000.Size = New System.Drawing.Size(231, 22)
        Me.ctxInstrumentation_UpdateRate_2000.Text = "Once every 2 seconds"
        '
        'ctxInstrumentation_UpdateRate_5000
        '
        Me.ctxInstrumentation_UpdateRate_5000.Name = "ctxInstrumentation_UpdateRate_5000"
        Me.ctxInstrumentation_UpdateRate_5000.ShortcutKeyDisplayString = "5000"
        Me.ctxInstrumentation_UpdateRate_5000.Size = New System.Drawing.Size(231, 22)
        Me.ctxInstrumentation_UpdateRate_5000.Text = "Once every 5 seconds"
        '
        'ctxInstrumentation_UpdateRate_10000
        '
        Me.ctxInstrumentation_UpdateRate_10000.Name = "ctxInstrumentation_UpdateRate_10000"
        Me.ctxInstrumentation_UpdateRate_10000.ShortcutKeyDisplayString = "10000"
        Me.ctxInstrumentation_UpdateRate_10000.Size = New System.Drawing.Size(231, 22)
        Me.ctxInstrumentation_UpdateRate_10000.Text = "Once every 10 seconds"
        '
        'labInstrumentation_NetOutValue
        '
        Me.labInstrumentation_NetOutValue.AutoSize = True
        Me.labInstrumentation_NetOutValue.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_NetOutValue.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_NetOutValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_NetOutValue.Location = New System.Drawing.Point(411, 24)
        Me.labInstrumentation_NetOutValue.Name = "labInstrumentation_NetOutValue"
        Me.labInstrumentation_NetOutValue.Size = New System.Drawing.Size(12, 15)
        Me.labInstrumentation_NetOutValue.TabIndex = 19
        Me.labInstrumentation_NetOutValue.Text = "?"
        Me.labInstrumentation_NetOutValue.ThemeColor = FW.Themes.AccentedColor.Magenta
        '
        'labInstrumentation_NetOut
        '
        Me.labInstrumentation_NetOut.AutoSize = True
        Me.labInstrumentation_NetOut.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_NetOut.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_NetOut.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_NetOut.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labInstrumentation_NetOut.Location = New System.Drawing.Point(361, 24)
        Me.labInstrumentation_NetOut.Name = "labInstrumentation_NetOut"
        Me.labInstrumentation_NetOut.Size = New System.Drawing.Size(49, 15)
        Me.labInstrumentation_NetOut.TabIndex = 18
        Me.labInstrumentation_NetOut.Text = "Net Out"
        '
        'labInstrumentation_NetInValue
        '
        Me.labInstrumentation_NetInValue.AutoSize = True
        Me.labInstrumentation_NetInValue.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_NetInValue.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_NetInValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_NetInValue.Location = New System.Drawing.Point(292, 24)
        Me.labInstrumentation_NetInValue.Name = "labInstrumentation_NetInValue"
        Me.labInstrumentation_NetInValue.Size = New System.Drawing.Size(12, 15)
        Me.labInstrumentation_NetInValue.TabIndex = 17
        Me.labInstrumentation_NetInValue.Text = "?"
        Me.labInstrumentation_NetInValue.ThemeColor = FW.Themes.AccentedColor.Magenta
        '
        'labInstrumentation_NetIn
        '
        Me.labInstrumentation_NetIn.AutoSize = True
        Me.labInstrumentation_NetIn.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_NetIn.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_NetIn.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_NetIn.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labInstrumentation_NetIn.Location = New System.Drawing.Point(251, 24)
        Me.labInstrumentation_NetIn.Name = "labInstrumentation_NetIn"
        Me.labInstrumentation_NetIn.Size = New System.Drawing.Size(39, 15)
        Me.labInstrumentation_NetIn.TabIndex = 16
        Me.labInstrumentation_NetIn.Text = "Net In"
        '
        'labInstrumentation_CpuUsageValue
        '
        Me.labInstrumentation_CpuUsageValue.AutoSize = True
        Me.labInstrumentation_CpuUsageValue.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_CpuUsageValue.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_CpuUsageValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_CpuUsageValue.Location = New System.Drawing.Point(195, 24)
        Me.labInstrumentation_CpuUsageValue.Name = "labInstrumentation_CpuUsageValue"
        Me.labInstrumentation_CpuUsageValue.Size = New System.Drawing.Size(12, 15)
        Me.labInstrumentation_CpuUsageValue.TabIndex = 15
        Me.labInstrumentation_CpuUsageValue.Text = "?"
        Me.labInstrumentation_CpuUsageValue.ThemeColor = FW.Themes.AccentedColor.Magenta
        '
        'labInstrumentation_CpuUsage
        '
        Me.labInstrumentation_CpuUsage.AutoSize = True
        Me.labInstrumentation_CpuUsage.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_CpuUsage.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_CpuUsage.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_CpuUsage.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labInstrumentation_CpuUsage.Location = New System.Drawing.Point(132, 24)
        Me.labInstrumentation_CpuUsage.Name = "labInstrumentation_CpuUsage"
        Me.labInstrumentation_CpuUsage.Size = New System.Drawing.Size(65, 15)
        Me.labInstrumentation_CpuUsage.TabIndex = 14
        Me.labInstrumentation_CpuUsage.Text = "CPU Usage"
        '
        'labInstrumentation_CpuFreqValue
        '
        Me.labInstrumentation_CpuFreqValue.AutoSize = True
        Me.labInstrumentation_CpuFreqValue.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_CpuFreqValue.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_CpuFreqValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_CpuFreqValue.Location = New System.Drawing.Point(63, 24)
        Me.labInstrumentation_CpuFreqValue.Name = "labInstrumentation_CpuFreqValue"
        Me.labInstrumentation_CpuFreqValue.Size = New System.Drawing.Size(12, 15)
        Me.labInstrumentation_CpuFreqValue.TabIndex = 13
        Me.labInstrumentation_CpuFreqValue.Text = "?"
        Me.labInstrumentation_CpuFreqValue.ThemeColor = FW.Themes.AccentedColor.Magenta
        '
        'labInstrumentation_CpuFreq
        '
        Me.labInstrumentation_CpuFreq.AutoSize = True
        Me.labInstrumentation_CpuFreq.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_CpuFreq.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_CpuFreq.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_CpuFreq.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labInstrumentation_CpuFreq.Location = New System.Drawing.Point(8, 24)
        Me.labInstrumentation_CpuFreq.Name = "labInstrumentation_CpuFreq"
        Me.labInstrumentation_CpuFreq.Size = New System.Drawing.Size(56, 15)
        Me.labInstrumentation_CpuFreq.TabIndex = 12
        Me.labInstrumentation_CpuFreq.Text = "CPU Freq"
        '
        'labInstrumentation_WriteIoValue
        '
        Me.labInstrumentation_WriteIoValue.AutoSize = True
        Me.labInstrumentation_WriteIoValue.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_WriteIoValue.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_WriteIoValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_WriteIoValue.Location = New System.Drawing.Point(411, 5)
        Me.labInstrumentation_WriteIoValue.Name = "labInstrumentation_WriteIoValue"
        Me.labInstrumentation_WriteIoValue.Size = New System.Drawing.Size(12, 15)
        Me.labInstrumentation_WriteIoValue.TabIndex = 11
        Me.labInstrumentation_WriteIoValue.Text = "?"
        Me.labInstrumentation_WriteIoValue.ThemeColor = FW.Themes.AccentedColor.Magenta
        '
        'labInstrumentation_WriteIo
        '
        Me.labInstrumentation_WriteIo.AutoSize = True
        Me.labInstrumentation_WriteIo.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_WriteIo.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_WriteIo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_WriteIo.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labInstrumentation_WriteIo.Location = New System.Drawing.Point(354, 5)
        Me.labInstrumentation_WriteIo.Name = "labInstrumentation_WriteIo"
        Me.labInstrumentation_WriteIo.Size = New System.Drawing.Size(55, 15)
        Me.labInstrumentation_WriteIo.TabIndex = 10
        Me.labInstrumentation_WriteIo.Text = "Write I/O"
        '
        'labInstrumentation_ReadIoValue
        '
        Me.labInstrumentation_ReadIoValue.AutoSize = True
        Me.labInstrumentation_ReadIoValue.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_ReadIoValue.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_ReadIoValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_ReadIoValue.Location = New System.Drawing.Point(292, 5)
        Me.labInstrumentation_ReadIoValue.Name = "labInstrumentation_ReadIoValue"
        Me.labInstrumentation_ReadIoValue.Size = New System.Drawing.Size(12, 15)
        Me.labInstrumentation_ReadIoValue.TabIndex = 9
        Me.labInstrumentation_ReadIoValue.Text = "?"
        Me.labInstrumentation_ReadIoValue.ThemeColor = FW.Themes.AccentedColor.Magenta
        '
        'labInstrumentation_ReadIo
        '
        Me.labInstrumentation_ReadIo.AutoSize = True
        Me.labInstrumentation_ReadIo.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_ReadIo.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_ReadIo.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_ReadIo.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labInstrumentation_ReadIo.Location = New System.Drawing.Point(237, 5)
        Me.labInstrumentation_ReadIo.Name = "labInstrumentation_ReadIo"
        Me.labInstrumentation_ReadIo.Size = New System.Drawing.Size(53, 15)
        Me.labInstrumentation_ReadIo.TabIndex = 8
        Me.labInstrumentation_ReadIo.Text = "Read I/O"
        '
        'labInstrumentation_ProcessesValue
        '
        Me.labInstrumentation_ProcessesValue.AutoSize = True
        Me.labInstrumentation_ProcessesValue.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_ProcessesValue.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_ProcessesValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_ProcessesValue.Location = New System.Drawing.Point(195, 5)
        Me.labInstrumentation_ProcessesValue.Name = "labInstrumentation_ProcessesValue"
        Me.labInstrumentation_ProcessesValue.Size = New System.Drawing.Size(12, 15)
        Me.labInstrumentation_ProcessesValue.TabIndex = 7
        Me.labInstrumentation_ProcessesValue.Text = "?"
        Me.labInstrumentation_ProcessesValue.ThemeColor = FW.Themes.AccentedColor.Magenta
        '
        'labInstrumentation_Processes
        '
        Me.labInstrumentation_Processes.AutoSize = True
        Me.labInstrumentation_Processes.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_Processes.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_Processes.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_Processes.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labInstrumentation_Processes.Location = New System.Drawing.Point(132, 5)
        Me.labInstrumentation_Processes.Name = "labInstrumentation_Processes"
        Me.labInstrumentation_Processes.Size = New System.Drawing.Size(58, 15)
        Me.labInstrumentation_Processes.TabIndex = 6
        Me.labInstrumentation_Processes.Text = "Processes"
        '
        'labInstrumentation_UptimeValue
        '
        Me.labInstrumentation_UptimeValue.AutoSize = True
        Me.labInstrumentation_UptimeValue.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_UptimeValue.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_UptimeValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_UptimeValue.Location = New System.Drawing.Point(63, 5)
        Me.labInstrumentation_UptimeValue.Name = "labInstrumentation_UptimeValue"
        Me.labInstrumentation_UptimeValue.Size = New System.Drawing.Size(43, 15)
        Me.labInstrumentation_UptimeValue.TabIndex = 5
        Me.labInstrumentation_UptimeValue.Text = "--:--:--"
        Me.labInstrumentation_UptimeValue.ThemeColor = FW.Themes.AccentedColor.Magenta
        '
        'labInstrumentation_Uptime
        '
        Me.labInstrumentation_Uptime.AutoSize = True
        Me.labInstrumentation_Uptime.BackColor = System.Drawing.Color.Transparent
        Me.labInstrumentation_Uptime.ContextMenuStrip = Me.ctxInstrumentation
        Me.labInstrumentation_Uptime.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labInstrumentation_Uptime.ForeColor = System.Drawing.SystemColors.GrayText
        Me.labInstrumentation_Uptime.Location = New System.Drawing.Point(8, 5)
        Me.labInstrumentation_Uptime.Name = "labInstrumentation_Uptime"
        Me.labInstrumentation_Uptime.Size = New System.Drawing.Size(46, 15)
        Me.labInstrumentation_Uptime.TabIndex = 4
        Me.labInstrumentation_Uptime.Text = "Uptime"
        '
        'WindowSizer1
        '
        Me.WindowSizer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WindowSizer1.Cursor = System.Windows.Forms.Cursors.SizeNS
        Me.WindowSizer1.Location = New System.Drawing.Point(1, 264)
        Me.WindowSizer1.Name = "WindowSizer1"
        Me.WindowSizer1.Size = New System.Drawing.Size(486, 4)
        Me.WindowSizer1.SizingDirection = FW.Forms.Controls.Metro.WindowSizer.SizingDirectionFlag.All
        Me.WindowSizer1.TabIndex = 16
        '
        'tmrInstrumentation
        '
        Me.tmrInstrumentation.Interval = 1000
        '
        'tmrSafeExit
        '
        Me.tmrSafeExit.Interval = 2000
        '
        'busyClosing
        '
        Me.busyClosing.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.busyClosing.BackColor = System.Drawing.Color.White
        Me.busyClosing.BackTheme = FW.Themes.AccentedColor.Magenta
        Me.busyClosing.ForeColor = System.Drawing.Color.FromArgb(CType(CType(251, Byte), Integer), CType(CType(159, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.busyClosing.ForeTheme = FW.Themes.AccentedColor.Yellow
        Me.busyClosing.Location = New System.Drawing.Point(465, 1)
        Me.busyClosing.Name = "busyClosing"
        Me.busyClosing.SegmentActiveTheme = FW.Themes.AccentedColor.Orange
        Me.busyClosing.Size = New System.Drawing.Size(23, 23)
        Me.busyClosing.TabIndex = 2
        Me.ToolTip.SetToolTip(Me.busyClosing, "Busy; please wait...")
        Me.busyClosing.Visible = False
        '
        'dlgSave
        '
        '
        'dlgOpen
        '
        '
        'tmrRegisteredPluginVersionCheck
        '
        Me.tmrRegisteredPluginVersionCheck.Interval = 250
        '
        'tmrOneMinute
        '
        Me.tmrOneMinute.Interval = 60000
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 32766
        Me.ToolTip.FieldSeparator = New Char() {"|"c}
        Me.ToolTip.InitialDelay = 500
        Me.ToolTip.OwnerDraw = True
        Me.ToolTip.ReshowDelay = 100
        Me.ToolTip.SubtitleColor = System.Drawing.SystemColors.HotTrack
        '
        'Main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(488, 269)
        Me.Controls.Add(Me.busyClosing)
        Me.Controls.Add(Me.WindowSizer1)
        Me.Controls.Add(Me.WindowSizer2)
        Me.Controls.Add(Me.splitContainer)
        Me.Controls.Add(Me.graNoEntries)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.ResizeFix = True
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "WoLEX"
        Me.WindowButtonsBackColor = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(7, Byte), Integer))
        Me.WindowButtonsBackColorAccented = True
        Me.WindowButtonsVisible = True
        Me.Controls.SetChildIndex(Me.graNoEntries, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottom, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerRight, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerLeft, 0)
        Me.Controls.SetChildIndex(Me.WindowSizerBottomRight, 0)
        Me.Controls.SetChildIndex(Me.WindowButtons, 0)
        Me.Controls.SetChildIndex(Me.splitContainer, 0)
        Me.Controls.SetChildIndex(Me.WindowSizer2, 0)
        Me.Controls.SetChildIndex(Me.WindowSizer1, 0)
        Me.Controls.SetChildIndex(Me.busyClosing, 0)
        Me.ctxAddressBook.ResumeLayout(False)
        Me.ctxSendAction.ResumeLayout(False)
        Me.tbrMain.ResumeLayout(False)
        Me.tbrMain.PerformLayout()
        Me.graNoEntries.ResumeLayout(False)
        Me.graNoEntries.PerformLayout()
        CType(Me.picNoEntries_AddEntry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitContainer.Panel1.ResumeLayout(False)
        Me.splitContainer.Panel2.ResumeLayout(False)
        CType(Me.splitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitContainer.ResumeLayout(False)
        Me.graInstrumentation.ResumeLayout(False)
        Me.graInstrumentation.PerformLayout()
        Me.ctxInstrumentation.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
