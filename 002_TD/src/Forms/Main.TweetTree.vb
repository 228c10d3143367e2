Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports BrightIdeasSoftware
Imports BrightIdeasSoftware.Filtering

Namespace Forms
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "Implementation of the Tweet Tree"

#Region "Declerations and Implemented Varaibles"

#End Region

#End Region

#Region "Implementation of the 'View' Menu"

#Region "Declerations and Implemented Varaibles"

    ''' <summary>
    ''' Each WithEvents field lets any part of the partial class Main attach handlers with a Handles
    ''' clause; assigning a different object to the field moves those handlers from the old object
    ''' to the new one, and while the field is Nothing no handler runs.
    ''' </summary>
    Friend WithEvents mnuHelp_Online_TaskTracker As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Online_Separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp_Online_SubReddit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Online_Separator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp_Online_Changelog As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Friend scope lets other code in the same assembly reach these menu items and status labels
    ''' directly, not only the form itself.
    ''' </summary>
    Friend WithEvents mnuTools_TweetScore As Windows.Forms.ToolStripMenuItem
    Friend WithEvents tssPendingArchiveSave As Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssPendingQueueSave As Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ViewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents mnuView_RateLimit As ToolStripMenuItem
    Friend WithEvents mnuView_Log As ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip shows only when opened in code or when set as the ContextMenuStrip of a
    ''' control or component, so declaring it here does not display it.
    ''' </summary>
    Friend WithEvents ctxSystray As ContextMenuStrip
    Friend WithEvents ctxSystray_Separator1 As ToolStripSeparator
    Friend WithEvents ctxSystray_Exit As ToolStripMenuItem
    Friend WithEvents mnuHelp_Online_TwitterDelitterEbooks As Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView_Separator1 As Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuView_Queue As Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The cell text of an OLVColumn comes from its AspectName or AspectGetter, so declaring the
    ''' column alone fixes neither its content nor its sort order.
    ''' </summary>
    Friend WithEvents lvwTweets_Score As BrightIdeasSoftware.OLVColumn
    Friend WithEvents ctxTweets_Separator2 As Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxTweets_Groups As Windows.Forms.ToolStripMenuItem

#End Region

#End Region

#Region "Implementation of the 'Tweets' TreeListView"

#Region "Declerations and Implemented Varaibles"

    Friend WithEvents tbrFilter_Custom As ToolStripButton
    ''' <summary>
    ''' A split button raises ButtonClick for its face separately from the Click events of its
    ''' drop-down items. The face and the options below it are therefore handled independently.
    ''' </summary>
    Friend WithEvents tbrTweets_TweetScore As ToolStripSplitButton
    Friend WithEvents tbrTweets_TweetScore_HideUnscoredMatches_Separator1 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents mnuTwitter As ToolStripMenuItem
    Friend WithEvents mnuTwitter_Login As ToolStripMenuItem
    Friend WithEvents mnuTwitter_ImportData As ToolStripMenuItem
    Friend WithEvents tssServiceStatus As ToolStripStatusLabel
    Friend WithEvents mnuView_Statistics As ToolStripMenuItem
    Friend WithEvents mnuTwitter_Separator1 As ToolStripSeparator
    ''' <summary>
    ''' A ToolStripButton raises Click when its face is pressed; with CheckOnClick set, it also
    ''' flips Checked, so such a button can act as a toggle.
    ''' </summary>
    Friend WithEvents tbrTweets_BackToNormalView As ToolStripButton
    Friend WithEvents tbrFilter_Reset As ToolStripButton
    Friend WithEvents mnuTwitter_PurgeCredentials As ToolStripMenuItem
    Friend WithEvents mnuTwitter_UserInformation As ToolStripMenuItem
    ''' <summary>
    ''' A separator only divides neighbouring items visually and holds no state.
    ''' </summary>
    Friend WithEvents mnuTwitter_Separator2 As ToolStripSeparator

#End Region

#End Region

End Class
End Namespace
