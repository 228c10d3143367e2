' Holds the application's advanced options as plain settings. Each option lives in a private
' backing field behind a public property whose attributes drive two things: a property grid
' (Category, Description, Browsable) and XML serialization (XmlType names, DefaultValue). Most
' fields start at the same value their DefaultValue attribute declares, so an untouched setting
' reads as its default in the grid and can be left out when serialised. Setters store the incoming
' value unchanged except two, which clamp: CheckForUpdateFrequency to at least 1 and
' TextSearchDelay to at least 30. The properties share no state, so they can be read or set in any
' order.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports TD.SharedSettings

Namespace Types.SettingsClasses

  ''' <summary>
  ''' The XmlType name fixes the XML type name independently of the CLR namespace, so moving or
  ''' renaming the class does not by itself change the name used in stored settings.
  ''' </summary>
  <XmlType("TD.Types.SettingsClasses.Advanced")> Public Class Advanced

#Region "Property Replacements"

#Region "Startup"

    ''' <summary>
    ''' Stored exactly as given, and nothing in this class expands the %TEMP% token, so it is not a
    ''' usable path until environment variables are expanded, for example with
    ''' Environment.ExpandEnvironmentVariables.
    ''' </summary>
    Private _TempPath As String = "%TEMP%"
    <Category("Paths")>
    <Description("The location to use for temporary file storage; a sub-directory will be created under this path and your tweet archive is extracted to it before it is read. Default: %TEMP%  (the system's temp folder)")>
    <Browsable(True)>
    <DefaultValue("%TEMP%")>
    Public Property TempPath As String
      Get
        Return _TempPath
      End Get
      Set
        _TempPath = Value
      End Set
    End Property

    ''' <summary>
    ''' Nullable with no initializer, so it starts as Nothing until a check time is assigned.
    ''' </summary>
    Private _LastCheckedForUpdate As DateTime?
    <Category("Startup")>
    <Description("The date and time of the last update check. Used to determine when the next update check should be performed.")>
    <Browsable(True)> Public Property LastCheckedForUpdate As DateTime?
      Get
        Return _LastCheckedForUpdate
      End Get
      Set
        _LastCheckedForUpdate = Value
      End Set
    End Property

    Private _checkForUpdateFrequency As Integer = 7
    <Category("Startup")>
    <Description("The number of days between startup update checks. Default: 7")>
    <Browsable(True)>
    <DefaultValue(7)>
    Public Property CheckForUpdateFrequency As Integer
      Get
        Return _checkForUpdateFrequency
      End Get
      Set(value As Integer)
        ' Values of zero or below are raised to 1: setting 0 or -3 stores 1, while 14 is kept as
        ' given, so any value passed through this setter is at least one day.
        If value <= 0 Then value = 1
        _checkForUpdateFrequency = value
      End Set
    End Property

#End Region

#Region "Tweets Window"

#Region "Expert"

    ''' <summary>
    ''' The type of HTML decoding TD should do during tweet loading.
    ''' </summary>
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    <XmlType("TD.Types.SettingsClasses.Advanced.HtmlDecoding")>
    Public Enum HtmlDecoding
      Auto
      Never
      Always
    End Enum

    ''' <summary>
    ''' Auto is the first member of HtmlDecoding and so has value 0, which is what this
    ''' uninitialised field holds; that is why its starting value matches the DefaultValue of Auto
    ''' without an explicit initializer.
    ''' </summary>
    Private _TweetHtmlDecoding As Advanced.HtmlDecoding
    <Category("Tweets")>
    <Description("Determines under what circumstances that HTML entities within a Tweet's text should be decoded. Default: Auto")>
    <Browsable(True)>
    <DefaultValue(GetType(Advanced.HtmlDecoding), "Auto")>
    Public Property TweetHtmlDecoding As Advanced.HtmlDecoding
      Get
        Return _TweetHtmlDecoding
      End Get
      Set
        _TweetHtmlDecoding = Value
      End Set
    End Property

    Private _ReplaceCrLfWithSpaces As Boolean = True
    <Category("Tweets")>
    <Description("When encountering a tweet that contains a line feed and displaying it within the Tweets list, replace the line feed with a space to make it easier to read. Default: True")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property ReplaceCrLfWithSpaces As Boolean
      Get
        Return _ReplaceCrLfWithSpaces
      End Get
      Set
        _ReplaceCrLfWithSpaces = Value
      End Set
    End Property

    ''' <summary>
    ''' The F suffix makes 0.65 a Single literal, so the Single overload of DefaultValue is chosen
    ''' and the attribute's value compares equal to this field's starting value.
    ''' </summary>
    Private _FilterIconOpacity As Single = 0.65F
    <Category("Tweets")>
    <Description("When the Tweets - Reduce Contrast setting is enabled, this is the value to set their opacity to. Range 0 - 1. Requires restart. Default: 0.65 (approx. half)")>
    <Browsable(True)>
    <DefaultValue(0.65F)>
    Public Property FilterIconOpacity As Single
      Get
        Return _FilterIconOpacity
      End Get
      Set
        _FilterIconOpacity = Value
      End Set
    End Property

#End Region

#Region "Filtering"

    Private _textSearchDelay As Integer = 600
    <Category("Filtering")>
    <Description("How long to wait, in milliseconds, after the last character is typed into the text search before filtering the results. 1000 = 1 second. Default: 600")>
    <Browsable(True)>
    <DefaultValue(600)>
    Public Property TextSearchDelay As Integer
      Get
        Return _textSearchDelay
      End Get
      Set(value As Integer)
        ' Inputs below 30 milliseconds are raised to 30: setting 10 stores 30, while 30 and 600
        ' are kept as given.
        If value < 30 Then value = 30
        _textSearchDelay = value
      End Set
    End Property

    Private _TextSearchAutoApplyAll As Boolean = True
    <Category("Filtering")>
    <Description("If no Filtering options are active and a search query is entered, then automatically enable the All filter. Default: True")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property TextSearchAutoApplyAll As Boolean
      Get
        Return _TextSearchAutoApplyAll
      End Get
      Set
        _TextSearchAutoApplyAll = Value
      End Set
    End Property

    Private _ClearSelectionUponSearch As Boolean = True
    <Category("Filtering")>
    <Description("Determines whether any tweet selections are cleared after performing a search. Post-search selection may not match pre-search selection, so enable this to clear it. Default: True")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property ClearSelectionUponSearch As Boolean
      Get
        Return _ClearSelectionUponSearch
      End Get
      Set
        _ClearSelectionUponSearch = Value
      End Set
    End Property

#End Region

#Region "Interface"

    <XmlType("TD.Types.SettingsClasses.Advanced.ToolStripRenderStyle")>
    <EditorBrowsable(Global.System.ComponentModel.EditorBrowsableState.Advanced)>
    Public Enum ToolStripRenderStyle
      ''' <summary>
      ''' Members are numbered from 1, so the integer 0 names no member; this is why
      ''' _ToolStripRenderer has an explicit Professional initializer instead of relying on the
      ''' field's zero default.
      ''' </summary>
      System = 1
      Professional = 2
    End Enum
    Private _ToolStripRenderer As Advanced.ToolStripRenderStyle = ToolStripRenderStyle.Professional
    <Category("Interface")>
    <Description("The style to render the main window's interface. Default: Professional")>
    <Browsable(True)>
    <DefaultValue(GetType(Advanced.ToolStripRenderStyle), "Professional")>
    Public Property ToolStripRenderer() As Advanced.ToolStripRenderStyle
      Get
        Return _ToolStripRenderer
      End Get
      Set(value As Advanced.ToolStripRenderStyle)
        _ToolStripRenderer = value
      End Set
    End Property

#End Region

#Region "Performance"

    Private _TweetListUseDelegates As Boolean = True
    <Category("Performance")>
    <Description("Determines whether the main Tweets listview should use delegates to obtain their data as opposed to reflection. Setting to True improves performance. Requires restart. Default: True")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property TweetListUseDelegates As Boolean
      Get
        Return _TweetListUseDelegates
      End Get
      Set
        _TweetListUseDelegates = Value
      End Set
    End Property

    Private _ParalleliseTweetScoring As Boolean = True
    <Category("Performance")>
    <Description("If True, use all available CPU cores to perform Tweet scoring; the more CPU cores there are, the greater the performance gain. Default: True")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property ParalleliseTweetScoring As Boolean
      Get
        Return _ParalleliseTweetScoring
      End Get
      Set
        _ParalleliseTweetScoring = Value
      End Set
    End Property
#End Region

#End Region

#Region "Tweet Score"
    <EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    <XmlType("TD.Types.SettingsClasses.Advanced.RuleSetDeletion")>
    Public Enum RuleSetDeletion
      ''' <summary>
      ''' Declaration order sets the values: Auto is 0, Always 1, Never 2. HtmlDecoding puts Never
      ''' before Always, so the numeric values of the two enums do not line up and must not be
      ''' mixed.
      ''' </summary>
      Auto
      Always
      Never
    End Enum

    Private _ConfirmRuleSetDeletion As RuleSetDeletion = RuleSetDeletion.Auto
    <Category("Tweet Score")>
    <Description("If Auto, user must confirm deletion of a RuleSet if it contains at least one Rule; Always will always confirm, regardless if RuleSet contains any Rules; Never will never confirm RuleSet deletion. Default: Auto")>
    <Browsable(True)>
    <DefaultValue(GetType(Advanced.RuleSetDeletion), "Auto")>
    Public Property ConfirmRuleSetDeletion() As RuleSetDeletion
      Get
        Return _ConfirmRuleSetDeletion
      End Get
      Set(value As RuleSetDeletion)
        _ConfirmRuleSetDeletion = value
      End Set
    End Property

    Private _TweetScoreMatchesFollowsActiveTweet As Boolean = True
    <Category("Tweet Score")>
    <Description("If the Tweet Score Matches window is open, selecting a Tweet will automatically populate the Matches window with that Tweet's match details. Default: True")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property TweetScoreMatchesFollowsActiveTweet As Boolean
      Get
        Return _TweetScoreMatchesFollowsActiveTweet
      End Get
      Set(ByVal value As Boolean)
        _TweetScoreMatchesFollowsActiveTweet = value
      End Set
    End Property

    ''' <summary>
    ''' Typed as the full Windows Forms SortOrder enum, so besides Descending it can hold Ascending
    ''' or None, whatever the property name suggests.
    ''' </summary>
    Private _TweetScoreSortDescending As System.Windows.Forms.SortOrder = Windows.Forms.SortOrder.Descending
    <Category("Tweet Score")>
    <Description("Determines if the tweets list should be sorted in a specific order after running a tweet score; this makes it easier to find higher and lower scoring tweets. Default: Descending")>
    <Browsable(True)>
    <DefaultValue(GetType(System.Windows.Forms.SortOrder), "Descending")>
    Public Property TweetScoreSortDescending As System.Windows.Forms.SortOrder
      Get
        Return _TweetScoreSortDescending
      End Get
      Set(ByVal value As System.Windows.Forms.SortOrder)
        _TweetScoreSortDescending = value
      End Set
    End Property

    Private _TweetScoreRememberPriorSorting As Boolean = True
    <Category("Tweet Score")>
    <Description("When leaving Score View, apply the sorting settings that were set when initially entering Score View. Default: True")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property TweetScoreRememberPriorSorting As Boolean
      Get
        Return _TweetScoreRememberPriorSorting
      End Get
      Set(ByVal value As Boolean)
        _TweetScoreRememberPriorSorting = value
      End Set
    End Property

    ''' <summary>
    ''' RegexOptions is a flags enum, so this can hold a combination such as IgnoreCase Or
    ''' Multiline. The DefaultValue string is converted to the enum by name, so it must name valid
    ''' members exactly.
    ''' </summary>
    Private _TweetScoreRegexOptions As System.Text.RegularExpressions.RegexOptions = Text.RegularExpressions.RegexOptions.IgnoreCase
    <Category("Tweet Score")>
    <Description("The options to use when creating a Tweet Score Regular Expression object. Default: IngnoreCase")>
    <Browsable(True)>
    <DefaultValue(GetType(System.Text.RegularExpressions.RegexOptions), "IgnoreCase")>
    Public Property TweetScoreRegexOptions() As System.Text.RegularExpressions.RegexOptions
      Get
        Return _TweetScoreRegexOptions
      End Get
      Set(ByVal value As System.Text.RegularExpressions.RegexOptions)
        _TweetScoreRegexOptions = value
      End Set
    End Property

    ''' <summary>
    ''' A Const is used because attribute arguments must be compile-time constants; it is Private by
    ''' default inside the class. The same constant feeds both the field initializer and
    ''' DefaultValue, so the starting text and the declared default cannot drift apart. Nothing in
    ''' this class substitutes the brace tokens or turns pipes into line breaks.
    ''' </summary>
    Const DefaultToolTip As String = "Rules: {rules.enabled} of {rules.total} enabled|Last Run: {date.relative}||{ruleset.notes}"
    Private _ToolBarDropDownToolTip As String = DefaultToolTip
    <Category("Tweet Score")>
    <Description("The tooltip text to display when hovering over a RuleSet within the main window's drop-down Tweet Score menu. Use a | pipe character for a newline. ")>
    <Browsable(True)>
    <DefaultValue(DefaultToolTip)>
    Public Property ToolBarDropDownToolTip As String
      Get
        Return _ToolBarDropDownToolTip
      End Get
      Set(value As String)
        _ToolBarDropDownToolTip = value
      End Set
    End Property


#End Region

#Region "Twitter"

    ''' <summary>
    ''' Stored unchanged with no lower or upper bound, so zero or a negative count is kept as given.
    ''' </summary>
    Private _ImportLiveTweetsCount As Integer = 3200
    <Category("Twitter")>
    <Description("The maximum number of the latest tweets TD should try and import. Default: 3200")>
    <Browsable(True)>
    <DefaultValue(3200)>
    Public Property ImportLiveTweetsCount As Integer
      Get
        Return _ImportLiveTweetsCount
      End Get
      Set
        _ImportLiveTweetsCount = Value
      End Set
    End Property

    Private _AutoPasteAuthCode As Boolean = True
    <Category("Twitter")>
    <Description("If Enabled, the Authenticate Twitter window will try to automatically paste the Twitter authorisation code into the relevant text box when its window becomes activated after launch the system's browser. Default: True")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property AutoPasteAuthCode As Boolean
      Get
        Return _AutoPasteAuthCode
      End Get
      Set(value As Boolean)
        _AutoPasteAuthCode = value
      End Set
    End Property

#End Region

#Region "Quality of Life"

    Private _RememberLastSelectedTabs As Boolean = True
    <Category("Quality of Life")>
    <Description("Remember the last selected tab pages within all tab controls application-wide. Default: True")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property RememberLastSelectedTabs As Boolean
      Get
        Return _RememberLastSelectedTabs
      End Get
      Set
        _RememberLastSelectedTabs = Value
      End Set
    End Property


#End Region

#Region "Deletion Queue"

    Private _CloseAfterDeletion As Boolean = False
    <Category("Queue")>
    <Description("If True, the Deletion Queue window will be automatically closed after all tweets are deleted; note that ALL tweets must be checkmarked & successfully deleted. Default: False")>
    <Browsable(True)>
    <DefaultValue(False)>
    Public Property CloseAfterDeletion As Boolean
      Get
        Return _CloseAfterDeletion
      End Get
      Set(value As Boolean)
        _CloseAfterDeletion = value
      End Set
    End Property

    Private _AllowClosureOfQueueDuringDeletion As Boolean = False
    <Category("Queue")>
    <Description("Allow the Deletion Queue window to be closed while tweet are being actively deleted. Default: False")>
    <Browsable(True)>
    <DefaultValue(False)>
    Public Property AllowClosureOfQueueDuringDeletion As Boolean
      Get
        Return _AllowClosureOfQueueDuringDeletion
      End Get
      Set(value As Boolean)
        _AllowClosureOfQueueDuringDeletion = value
      End Set
    End Property

#End Region

#Region "I/O"

    ''' <summary>
    ''' Milliseconds, stored unchanged: 2000 means two seconds, and no minimum is enforced here.
    ''' </summary>
    Private _SaveInterval As Integer = 2000
    <Category("I/O")>
    <Description("How long, in milliseconds, to wait before performing a requested save of the deletion queue and tweet archive to disk. Prevents redundant I/O. Default: 2000 (two seconds)")>
    <Browsable(True)>
    <DefaultValue(2000)>
    Public Property SaveInterval As Integer
      Get
        Return _SaveInterval
      End Get
      Set
        _SaveInterval = Value
      End Set
    End Property

#End Region

#End Region

  End Class

End Namespace
