Imports System.ComponentModel
Imports Newtonsoft.Json
Imports WakeOnLanEX.Enumerations

Namespace Types.SettingsClasses

''' <summary>
''' Gives the class its XML type name. Keep it stable and different from the names of the other
''' settings groups.
''' </summary>
<System.Xml.Serialization.XmlType("Types.SettingsClasses.Gui")>
Public Class Gui

    ''' <summary>
    ''' Reference back to the owning Settings. It stays Nothing when a serializer builds the object
    ''' through the parameterless constructor.
    ''' </summary>
    Private _Parent As Settings

    ''' <summary>
    ''' Keeps the owning Settings so the Parent property can hand it back. Only this constructor
    ''' writes the field, so a Gui built by a serializer has Parent as Nothing, and code that walks
    ''' Parent must allow for that.
    ''' </summary>
    Public Sub New(ByVal parent As Settings)
        _Parent = parent
    End Sub

    ''' <summary>
    ''' XmlSerializer and Json.NET need this constructor to create the object before they fill its
    ''' properties. Parent is left unset.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Hidden from the grid and skipped by both serializers, so the reference back to Settings is
    ''' never written and cannot form a loop.
    ''' </summary>
    <Browsable(False), System.Xml.Serialization.XmlIgnore, JsonIgnore()>
    Public ReadOnly Property Parent As Settings
        Get
            ' There is no setter, so the owner can only be given at construction.
            Return _Parent
        End Get
    End Property

    ''' <summary>
    ''' The field initializer and the DefaultValue attribute must hold the same value. XmlSerializer
    ''' leaves out a member whose value equals its DefaultValue, and on reload the field keeps its
    ''' initializer. If this initializer were False, a saved True would not be written and would
    ''' come back as False. The property grid also uses DefaultValue to show changed values in bold
    ''' and to reset them.
    ''' </summary>
    Private _ShowCustomActionsMenu As Boolean = True
    <Category("Interface")>
    <DefaultValue(True)>
    <Description("Setting to False is good to remove clutter from the Actions menu if you don't use custom actions at all. Default is True.")>
    <Browsable(True)>
    Public Property ShowCustomActionsMenu() As Boolean
        Get
            Return _ShowCustomActionsMenu
        End Get
        Set(ByVal value As Boolean)
            ' Any Boolean is stored as given. No change notification is raised, so open views do
            ' not learn of the change from this class.
            _ShowCustomActionsMenu = value
        End Set
    End Property

    ''' <summary>
    ''' With no initializer the Boolean starts False, which is what DefaultValue(False) expects, so
    ''' the pairing rule above still holds.
    ''' </summary>
    Private _ShowMinimiseToSystrayButton As Boolean

    <Category("Interface")>
    <Description("Shows a button in the main window's toolbar dedicated to minimising the application to the system tray.")>
    <Browsable(True)>
    <DefaultValue(False)>
    Public Property ShowMinimiseToSystrayButton() As Boolean
        Get
            Return _ShowMinimiseToSystrayButton
        End Get
        Set(value As Boolean)
            _ShowMinimiseToSystrayButton = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True to agree with DefaultValue(True). The Me qualifier on the accessors below makes
    ''' no difference to which field they use.
    ''' </summary>
    Private _ShowNotificationWindow As Boolean = True
    <Category("Interface")>
    <DefaultValue(True)>
    <Description("If set to False, connection status notification popups will not be shown for address book entries, despite their Show Popup setting. Default is True.")>
    <Browsable(True)>
    Public Property ShowNotificationWindow() As Boolean
        Get
            Return Me._ShowNotificationWindow
        End Get
        Set(ByVal value As Boolean)
            Me._ShowNotificationWindow = value
        End Set
    End Property

    ''' <summary>
    ''' Seconds, according to the description. The setter stores any integer, including zero or
    ''' negative values.
    ''' </summary>
    Private _ShowNotificationInterval As Integer = 10
    ''' <summary>
    ''' The 10 in the attribute and the 10 in the field initializer must change together, for the
    ''' reason given on ShowCustomActionsMenu.
    ''' </summary>
    <Category("Interface")>
    <DefaultValue(10)>
    <Description("The total number of seconds to display the connection status notification popup before closing it. Default is 10.")>
    <Browsable(True)>
    Public Property ShowNotificationInterval() As Integer
        Get
            Return Me._ShowNotificationInterval
        End Get
        Set(ByVal value As Integer)
            Me._ShowNotificationInterval = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True to agree with its DefaultValue, so a new Gui and a reloaded one with nothing
    ''' saved give the same value.
    ''' </summary>
    Private _AutomaticallyResizeColumns As Boolean = True
    <Category("Interface")>
    <DefaultValue(True)>
    <Description("Determines if the last column in the list should automatically be resized when the main window itself is resized. Default is True.")>
    <Browsable(True)>
    Public Property AutomaticallyResizeColumns() As Boolean
        Get
            Return _AutomaticallyResizeColumns
        End Get
        Set(ByVal value As Boolean)
            _AutomaticallyResizeColumns = value
        End Set
    End Property
    ''' <summary>
    ''' ActionType comes from the imported Enumerations namespace. The field starts at WakeUp so it
    ''' agrees with the DefaultValue string on the property below.
    ''' </summary>
    Private _DefaultAction As ActionType = ActionType.WakeUp
    ''' <summary>
    ''' The string is turned into an ActionType by member name. Renaming WakeUp would break this
    ''' attribute.
    ''' </summary>
    <Category("Interface")>
    <DefaultValue(GetType(ActionType), "WakeUp")>
    <Description("This is the default action to execute when the Action button is clicked directly instead of using its drop-down menu. Default is WakeUp.")>
    <Browsable(True)>
    Public Property DefaultAction() As ActionType
        Get
            Return _DefaultAction
        End Get
        Set(ByVal value As ActionType)
            _DefaultAction = value
        End Set
    End Property

    ''' <summary>
    ''' Advanced keeps this enum out of IntelliSense lists unless advanced members are shown. The
    ''' XmlType name stops it clashing under XML serialization with other types of the same name.
    ''' The other nested enums here do the same.
    ''' </summary>
    <EditorBrowsable(EditorBrowsableState.Advanced)>
    <System.Xml.Serialization.XmlType("WoLEX.Types.SettingsClasses.Gui.IconStyles")>
    Enum IconStyles
        ''' <summary>
        ''' XmlSerializer writes these members by name, so renaming one stops saved XML from loading
        ''' that value. The underlying numbers run from 0 to 5 in declaration order. Json.NET writes
        ''' that number by default, so inserting or reordering members would shift what saved JSON
        ''' means.
        ''' </summary>
        CircleGlass
        CircleMatt
        CircleFlat
        SquareGlass
        SquareMatt
        SquareFlat
    End Enum
    ''' <summary>
    ''' CircleGlass is member 0, so the initializer, the enum's zero value and the DefaultValue
    ''' string all give the same value.
    ''' </summary>
    Private _IconStyle As IconStyles = IconStyles.CircleGlass
    <Category("Appearance")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(GetType(IconStyles), "CircleGlass")>
    Public Property IconStyle() As IconStyles
        Get
            Return _IconStyle
        End Get
        Set(value As IconStyles)
            _IconStyle = value
        End Set
    End Property

    ''' <summary>
    ''' The property has the same name as its type. Only a type can appear inside GetType, so the
    ''' attribute below names the ToolbarStyle enum and parses "Metro" as one of its members.
    ''' </summary>
    Private _ToolbarStyle As ToolbarStyle = ToolbarStyle.Metro
    <Category("Interface")>
    <DefaultValue(GetType(ToolbarStyle), "Metro")>
    <Description("The style of the toolbar contained within the main window. Default is Metro.")>
    <Browsable(True)>
    Public Property ToolbarStyle() As ToolbarStyle
        Get
            Return _ToolbarStyle
        End Get
        Set(ByVal value As ToolbarStyle)
            _ToolbarStyle = value
        End Set
    End Property

    ''' <summary>
    ''' DockStyle is the Windows Forms docking enum, so any of its members, including None or Fill,
    ''' can be stored here. The default is Bottom in both the field and the attribute.
    ''' </summary>
    Private _ToolbarDock As DockStyle = DockStyle.Bottom
    <Category("")>
    <DefaultValue(GetType(DockStyle), "Bottom")>
    <Description("")>
    <Browsable(True)>
    Public Property ToolbarDock() As DockStyle
        Get
            Return _ToolbarDock
        End Get
        Set(ByVal value As DockStyle)
            _ToolbarDock = value
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Advanced)>
    <System.Xml.Serialization.XmlType("WoLEX.Types.SettingsClasses.Gui.NotificationPositions")>
    Enum NotificationPositions
        ''' <summary>
        ''' Members are numbered from 0 to 4 in order, so the default BottomRight is 4 and not the
        ''' zero value. A field with no initializer would start at TopLeft, which is why the
        ''' initializer on the field below matters.
        ''' </summary>
        TopLeft
        TopRight
        MiddleCentre
        BottomLeft
        BottomRight
    End Enum
    Private _NotificationPosition As NotificationPositions = NotificationPositions.BottomRight
    <Category("Behavior")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(GetType(NotificationPositions), "BottomRight")>
    Public Property NotificationPosition() As NotificationPositions
        Get
            Return _NotificationPosition
        End Get
        Set(value As NotificationPositions)
            _NotificationPosition = value
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Advanced)>
    <System.Xml.Serialization.XmlType("Types.SettingsClasses.Gui.NotificationBackgroundStyle")>
    Enum NotificationBackgroundStyle
        ''' <summary>
        ''' Glass is 0, Matt is 1 and Flat is 2. NotificationIconStyle below reuses the first two
        ''' names but is a separate type with no Flat member.
        ''' </summary>
        Glass
        Matt
        Flat
    End Enum
    Private _NotificationVisualBackgroundStyle As NotificationBackgroundStyle = NotificationBackgroundStyle.Glass
    <Category("Appearance")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(GetType(NotificationBackgroundStyle), "Glass")>
    Public Property NotificationVisualBackgroundStyle() As NotificationBackgroundStyle
        Get
            Return _NotificationVisualBackgroundStyle
        End Get
        Set(value As NotificationBackgroundStyle)
            _NotificationVisualBackgroundStyle = value
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Advanced)>
    <System.Xml.Serialization.XmlType("Types.SettingsClasses.Gui.NotificationIconStyle")>
    Enum NotificationIconStyle
        Glass
        Matt
    End Enum
    Private _NotificationVisualIconStyle As NotificationIconStyle = NotificationIconStyle.Glass
    <Category("Appearance")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(GetType(NotificationIconStyle), "Glass")>
    Public Property NotificationVisualIconStyle() As NotificationIconStyle
        Get
            Return _NotificationVisualIconStyle
        End Get
        Set(value As NotificationIconStyle)
            _NotificationVisualIconStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Starts False, matching DefaultValue(False), so repositioning is not switched off unless the
    ''' user sets this.
    ''' </summary>
    Private _DoNotRepositionWindow As Boolean
    <Category("Interface")>
    <DefaultValue(False)>
    <Description("WoLEX tries to ensure it is not located off-screen when it starts, and corrects for it if it is. Set this to True to disable this behaviour. Default is False.")>
    <Browsable(True)>
    Public Property DoNotRepositionWindow() As Boolean
        Get
            Return _DoNotRepositionWindow
        End Get
        Set(ByVal value As Boolean)
            _DoNotRepositionWindow = value
        End Set
    End Property

    Private _WindowLocked As Boolean
    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(False)>
    Public Property WindowLocked() As Boolean
        Get
            Return _WindowLocked
        End Get
        Set(value As Boolean)
            _WindowLocked = value
        End Set
    End Property


    <EditorBrowsable(EditorBrowsableState.Advanced)>
    <System.Xml.Serialization.XmlType("WoLEX.Types.SettingsClasses.Gui.InputActions")>
    Enum InputActions
        ''' <summary>
        ''' Members are numbered from 0 to 7, and Edit, the default for the double-click action, is
        ''' 2. None is 0, so an InputActions field without an initializer would start at None.
        ''' </summary>
        None
        ToggleEnabledState
        Edit
        PerformDefaultAction
        WakeUp
        LogOff
        Restart
        Shutdown
    End Enum
    ''' <summary>
    ''' The default is Edit and not the zero value None, so this initializer is what gives a new Gui
    ''' the Edit action.
    ''' </summary>
    Private _AddressBookListDoubleClickAction As InputActions = InputActions.Edit
    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(GetType(InputActions), "Edit")>
    Public Property AddressBookListDoubleClickAction() As InputActions
        Get
            Return _AddressBookListDoubleClickAction
        End Get
        Set(value As InputActions)
            _AddressBookListDoubleClickAction = value
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Advanced)>
    <System.Xml.Serialization.XmlType("WoLEX.Types.SettingsClasses.Gui.CtrlWActions")>
    Enum CtrlWActions
        ''' <summary>
        ''' None is member 0, so the initializer on the field below picks the same value the field
        ''' would hold without it.
        ''' </summary>
        None
        MinimiseApplication
        ExitApplication
    End Enum
    Private _CtrlWAction As CtrlWActions = CtrlWActions.None
    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(GetType(CtrlWActions), "None")>
    Public Property CtrlWAction() As CtrlWActions
        Get
            Return _CtrlWAction
        End Get
        Set(value As CtrlWActions)
            _CtrlWAction = value
        End Set
    End Property

    Private _ShowAddressBookHeaders As Boolean = True
    <Category("")>
    <DefaultValue(True)>
    <Description("")>
    <Browsable(True)>
    Public Property ShowAddressBookHeaders() As Boolean
        Get
            Return _ShowAddressBookHeaders
        End Get
        Set(value As Boolean)
            _ShowAddressBookHeaders = value
        End Set
    End Property

    Private _ShowAddressBookToolBar As Boolean = True
    <Category("")>
    <DefaultValue(True)>
    <Description("")>
    <Browsable(True)>
    Public Property ShowAddressBookToolBar() As Boolean
        Get
            Return _ShowAddressBookToolBar
        End Get
        Set(value As Boolean)
            _ShowAddressBookToolBar = value
        End Set
    End Property

    ''' <summary>
    ''' Stored separately from ShowAddressBookToolBar. This class does not stop both flags from
    ''' being True at once.
    ''' </summary>
    Private _ShowAddressBookToolBarOnHover As Boolean
    <Category("")>
    <DefaultValue(False)>
    <Description("")>
    <Browsable(True)>
    Public Property ShowAddressBookToolBarOnHover() As Boolean
        Get
            Return _ShowAddressBookToolBarOnHover
        End Get
        Set(value As Boolean)
            _ShowAddressBookToolBarOnHover = value
        End Set
    End Property

    ''' <summary>
    ''' The DefaultValue string is turned into a Color by name. It must match this initializer for
    ''' grid reset and default detection to agree.
    ''' </summary>
    Private _OverrideAccentColour As Color = Drawing.Color.DodgerBlue
    ''' <summary>
    ''' System.Drawing compares colours by how they were made as well as by ARGB. A colour built
    ''' from the same ARGB numbers as DodgerBlue is therefore not equal to Color.DodgerBlue, and the
    ''' grid treats it as changed from the default.
    ''' </summary>
    <Category("")>
    <DefaultValue(GetType(Color), "DodgerBlue")>
    <Description("")>
    <Browsable(True)>
    Public Property OverrideAccentColour() As Color
        Get
            Return _OverrideAccentColour
        End Get
        Set(value As Color)
            _OverrideAccentColour = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as its own flag, separate from OverrideAccentColour, so the colour keeps its stored
    ''' value while this flag is False.
    ''' </summary>
    Private _EnableOverrideAccentColour As Boolean
    <Category("")>
    <DefaultValue(False)>
    <Description("")>
    <Browsable(True)>
    Public Property EnableOverrideAccentColour() As Boolean
        Get
            Return _EnableOverrideAccentColour
        End Get
        Set(value As Boolean)
            _EnableOverrideAccentColour = value
        End Set
    End Property

    <EditorBrowsable(EditorBrowsableState.Advanced)>
    <System.Xml.Serialization.XmlType("Types.SettingsClasses.Gui.SettingsPanels")>
    Enum SettingsPanels
        ''' <summary>
        ''' Startup is 0 and EnterpriseEdition is 5. The default for the field below is the zero
        ''' member.
        ''' </summary>
        Startup
        ''' <summary>
        ''' The brackets are needed because Interface is a Visual Basic keyword. The member is still
        ''' named Interface.
        ''' </summary>
        [Interface]
        Network
        Advanced
        HomeEdition
        EnterpriseEdition
    End Enum
    Private _LastSelectedSettingsPanel As SettingsPanels = SettingsPanels.Startup
    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(GetType(SettingsPanels), "Startup")>
    Public Property LastSelectedSettingsPanel() As SettingsPanels
        Get
            Return _LastSelectedSettingsPanel
        End Get
        Set(value As SettingsPanels)
            _LastSelectedSettingsPanel = value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty string to match the DefaultValue. If Nothing is assigned, Nothing is
    ''' stored, and it no longer counts as the default.
    ''' </summary>
    Private _LastSelectedAddressBook As String = ""
    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue("")>
    Public Property LastSelectedAddressBook() As String
        Get
            ' Any string is accepted, including one that names no existing address book, because
            ' the property does no lookup.
            Return _LastSelectedAddressBook
        End Get
        Set(value As String)
            _LastSelectedAddressBook = value
        End Set
    End Property


End Class

End Namespace
