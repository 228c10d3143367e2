Option Explicit On
Option Infer Off
Option Strict On
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types.SettingsClasses

    ''' <summary>
    ''' This name is what XmlSerializer writes and reads for the type, so renaming or moving the
    ''' class leaves the saved XML unchanged. Changing this string means settings already written
    ''' under the old name no longer load.
    ''' </summary>
    <XmlType("Types.SettingsClasses.Advanced")>
    Public Class Advanced

        ''' <summary>
        ''' Only code in this assembly can attach the owning Settings. This is the only path that
        ''' sets Parent.
        ''' </summary>
        Friend Sub New(ByVal parent As Settings)

            ' Parent is a read-only auto-property, so it can only be assigned through its backing
            ' field here in the constructor.
            Me._Parent = parent

        End Sub

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor. Instances built here, including
        ''' every deserialized copy, keep Parent as Nothing, because Parent is read-only and neither
        ''' serializer writes it.
        ''' </summary>
        Public Sub New()

        End Sub

#Region " Properties "

        ''' <summary>Gets the parent Class element (top of chain)</summary>
        ''' <value>A <see cref="Settings"/> instance</value>
        <Browsable(False)> <XmlIgnore>
        <Newtonsoft.Json.JsonIgnoreAttribute>
        Public ReadOnly Property Parent As Settings

        ''' <summary>Determines how many steps to use when animating a colour change within the interface. 60 steps takes approximately 1 second. 0 (zero) performs an immediate change without animating.</summary>
        ''' <value>The default is <c>92</c>.</value>
        <DefaultValue(92)>
        <Category("Interface")>
        <Description("Determines how many steps to use when animating a colour change within the interface. 60 steps takes approximately 1 second. 0 (zero) performs an immediate change without animating. Default: 92")>
        <Browsable(True)>
        Public Property AnimationColorSteps As Integer = 92

        ''' <summary>If True, a tooltip for any devices with Notes will not be shown when the mouse is hovering over a device.</summary>
        ''' <value>The default is <c>False</c>.</value>
        <DefaultValue(False)>
        <Category("Interface")>
        <Description("If True, a tooltip for any devices with Notes will not be shown when the mouse is hovering over a device. Default: False")>
        <Browsable(True)>
        Public Property DisableNotesToolTips As Boolean

        ''' <summary>If True, WoLEX will ask you to confirm that you want to remove a device from the Address Book.</summary>
        ''' <value>The default is <c>True</c>.</value>
        <DefaultValue(True)>
        <Category("Interface")>
        <Description("If True, WoLEX will ask you to confirm that you want to remove a device from the Address Book. Default: True")>
        <Browsable(True)>
        Public Property ConfirmDeviceRemoval As Boolean = True

        ''' <summary>Determines whether the last column within the main window's address book is sized to take up any remaining empty space.</summary>
        ''' <value>The default is <c>True</c>.</value>
        <DefaultValue(True)>
        <Category("Interface")>
        <Description("Determines whether the last column within the main window's address book is sized to take up any remaining empty space. Default: True")>
        <Browsable(True)>
        Public Property AutoSizeLastColumn As Boolean = True

        ''' <summary>The amount, in pixels, to remove from the width of the last column if AutoSizeLastColumn is True.</summary>
        ''' <value>The default is <c>16</c>.</value>
        <DefaultValue(16)>
        <Category("Interface")>
        <Description("The amount, in pixels, to remove from the width of the last column if AutoSizeLastColumn is True. Default: 16")>
        <Browsable(True)>
        Public Property AutoSizeLastColumnPadding As Integer = 16

        ''' <summary>How long WoLEX should wait, in milliseconds, for a server response when syncing an address book before timing out. (1 second = 1000ms)</summary>
        ''' <value>The default is <c>30000 (30 seconds)</c></value>
        <DefaultValue(30000)>
        <Category("Network")>
        <Description("How long WoLEX should wait, in milliseconds, for a server response when syncing an address book before timing out. 1 second = 1000ms. Default: 30000 (30 seconds)")>
        <Browsable(True)>
        Public Property SyncTimeout As Integer = 30000

        ''' <summary>Encode any 'special' characters to their URL entity equivalents when using them in a URL (such as launching a Frontend)</summary>
        ''' <value>The default is <c>True</c>.</value>
        <DefaultValue(True)>
        <Category("Network")>
        <Description("Encode any 'special' characters to their URL entity equivalents when using them in a URL (such as launching a Frontend). Default: True")>
        <Browsable(True)>
        Public Property EncodedUrlEntities As Boolean = True

        ''' <summary>
        ''' This initializer has to stay equal to DefaultValue(10). The attribute does not set the
        ''' field; it only tells the property grid which value counts as the default (shown unbolded
        ''' and used by Reset).
        ''' </summary>
        Private _totalWakeUpSends As Integer = 10

        ''' <summary>The total number of wake-ups to send when sending multiple wake-ups to a device.</summary>
        ''' <value>The default is <c>10</c>.</value>
        <DefaultValue(10)>
        <Category("Network")>
        <Description("The total number of wake-ups to send when sending multiple wake-ups to a device. Default: 10")>
        <Browsable(True)>
        Public Property TotalWakeUpSends As Integer
            Get
                Return Me._totalWakeUpSends
            End Get
            Set(ByVal value As Integer)
                ' Zero or a negative count is raised to 1, so at least one wake-up is always sent.
                ' For example, setting -5 stores 1. Deserializers assign through this setter too,
                ' so a bad saved value also loads as 1.
                If value <= 0 Then
                    value = 1
                End If
                Me._totalWakeUpSends = value
            End Set
        End Property

        ''' <summary>The OS returns all host names in lowercase, so enabling this will make the first character uppercase.</summary>
        ''' <value>The default is <c>True</c>.</value>
        <DefaultValue(True)>
        <Category("Network")>
        <Description("The OS returns all host names in lowercase, so enabling this will make the first character uppercase. Default: True")>
        <Browsable(True)>
        Public Property InitialCaseHostNames As Boolean = True

        ''' <summary>The command to pass to the Windows Shutdown.exe command when restarting, logging-off, or shutting down a Windows device.</summary>
        ''' <value>The default is <c>"-%ACTION_TYPE% -m %DEVICE_IP% -t 5 -c "Performed by WoLEX v%APP_VERSION% - %APP_WEBSITE%" -f"</c>.</value>
        <DefaultValue("-%ACTION_TYPE% -m %DEVICE_IP% -t 5 -c ""Performed by WoLEX v%APP_VERSION% - %APP_WEBSITE%"" -f")>
        <Category("Network")>
        <Description("The command to pass to the Windows Shutdown.exe command when restarting, logging-off, or shutting down a Windows device.")>
        <Browsable(True)>
        Public Property ShutdownCommand As String = "-%ACTION_TYPE% -m %DEVICE_IP% -t 5 -c ""Performed by WoLEX v%APP_VERSION% - %APP_WEBSITE%"" -f"

        ''' <summary>Which actions the Stagger Wake-Ups feature applies to. Requires the Enterprise Edition of WoLEX and that Stagger Wake-Up is enabled. Separate multiples entries with a comma.</summary>
        ''' <value>The default is <c>"WakeUp, Restart"</c>.</value>
        <DefaultValue(GetType(StaggerScopes), "WakeUp, Restart")>
        <Category("Enterprise Edition")>
        <Description("Which actions the Stagger Wake-Ups feature applies to. Requires the Enterprise Edition of WoLEX and that Stagger Wake-Up is enabled. Separate multiples entries with a comma. Default: WakeUp, Restart")>
        <Browsable(True)>
        Public Property StaggerScope As StaggerScopes = StaggerScopes.WakeUp Or StaggerScopes.Restart

        ''' <summary>
        ''' Each member is a distinct power of two so members can be combined with Or. The
        ''' property's DefaultValue string "WakeUp, Restart" is parsed by the enum converter into
        ''' WakeUp Or Restart = 1 Or 4 = 5.
        ''' </summary>
        <Flags>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Enum StaggerScopes As Integer
            ''' <summary>
            ''' Zero is the empty combination, meaning the stagger applies to no action. Testing a
            ''' value with HasFlag(None) is always True, so check for None by comparing with =
            ''' instead.
            ''' </summary>
            None = 0
            WakeUp = 1
            LogOff = 2
            Restart = 4
            Shutdown = 8
            CustomAction = 16
            ''' <summary>
            ''' 31 is 1 + 2 + 4 + 8 + 16, every member set. If a member is added (the next would be
            ''' 32), this value has to be raised to match, or All will leave it out.
            ''' </summary>
            All = 31
        End Enum

        ''' <summary>If instrumentation has been used within a session, setting this above zero (0) will prompt WoLEX to wait this number of milliseconds (1000 = 1 second) before immediately quitting as to allow a cleaner exit.</summary>
        ''' <value>The default is <c>2000 (2 seconds)</c>.</value>
        <DefaultValue(2000)>
        <Category("System")>
        <Description("If instrumentation has been used within a session, setting this above zero (0) will prompt WoLEX to wait this number of milliseconds (1000 = 1 second) before immediately quitting as to allow a cleaner exit. Default: 2000 (2 seconds)")>
        <Browsable(True)>
        Public Property SafeExitInterval As Integer = 2000

        ''' <summary>Setting to True will prevent WoLEX from telling you at startup if the settings directory is not writable. True should only be used when running from non-writable media with portable mode enabled.</summary>
        ''' <value>The default is <c>False</c></value>
        <DefaultValue(False)>
        <Category("System")>
        <Description("Setting to True will prevent WoLEX from telling you at startup if the settings directory is not writable. Enable if running from non-writable media with portable mode enabled. Default: False")>
        <Browsable(True)>
        Public Property SuppressNotWritableWarning As Boolean

        ''' <summary>If you're getting crashes during shutdown, enable this option to attempt a safe application exit (waits for threads to finish)</summary>
        ''' <value>The default is <c>False</c></value>
        <DefaultValue(False)>
        <Category("System")>
        <Description("If you're getting crashes during shutdown, enable this option to attempt a safe application exit (waits for threads to finish). Default: False")>
        <Browsable(True)>
        Public Property ForceSafeExit As Boolean

        ''' <summary>
        ''' This must stay equal to DefaultValue(7500) for the same reason. A value other than the
        ''' attribute's would show as changed in the property grid from the start.
        ''' </summary>
        Private _arpWaitInterval As Integer = 7500

        ''' <summary>How long to wait, in milli-seconds, for Windows to return Arp entries to WoLEX. After the interval, Arp is considered to have failed.</summary>
        ''' <value>The default is <c>7500 (7 and a half seconds)</c></value>
        <DefaultValue(7500)>
        <Category("Auto-Discovery")>
        <Description("How long to wait, in milli-seconds, for Windows to return Arp entries to WoLEX. After this interval, consider using Arp to have failed. Default: 7500 (7 and a half seconds)")>
        <Browsable(True)>
        Public Property ArpWaitInterval As Integer
            Get
                Return Me._arpWaitInterval
            End Get
            Set(ByVal value As Integer)
                ' A non-positive wait is replaced with 500 ms, not the 7500 default. For example,
                ' 0 becomes 500. This means a zero can never turn the wait off.
                If value <= 0 Then
                    value = 500
                End If
                Me._arpWaitInterval = value
            End Set
        End Property

        ''' <summary>The format to use when copying all fields from an entry within the Auto-Discovery list.</summary>
        ''' <value>The default is <c>"%ip %mac"</c>.</value>
        <DefaultValue("%ip %mac")>
        <Category("Auto-Discovery")>
        <Description("The format to use when copying all fields from an entry within the Auto-Discovery list. Supported: %ip %mac %type. Default: %ip %mac")>
        <Browsable(True)>
        Public Property AutoDiscovery_CopyToClipboard_All_Format As String = "%ip %mac"

        ''' <summary>The format to use when copying the MAC ID field from an entry within the Auto-Discovery list.</summary>
        ''' <value>The default is <c>"%mac"</c>.</value>
        <DefaultValue("%mac")>
        <Category("Auto-Discovery")>
        <Description("The format to use when copying the MAC ID field from an entry within the Auto-Discovery list. Supported: %mac")>
        <Browsable(True)>
        Public Property AutoDiscovery_CopyToClipboard_All_MacID As String = "%mac"

        ''' <summary>The format to use when copying the IP field from an entry within the Auto-Discovery list.</summary>
        ''' <value>The default is <c>"%ip"</c>.</value>
        <DefaultValue("%ip")>
        <Category("Auto-Discovery")>
        <Description("The format to use when copying the IP field from an entry within the Auto-Discovery list. Supported: %ip")>
        <Browsable(True)>
        Public Property AutoDiscovery_CopyToClipboard_All_IP As String = "%ip"

        ''' <summary>The format to apply to any date-time codes.</summary>
        ''' <value>The default is <c>"yyyyMMdd-HHmmss"</c>. Use Google to find more codes.</value>
        <DefaultValue("yyyyMMdd-HHmmss")>
        <Category("Codes")>
        <Description("The format to apply to any date-time codes. Default: yyyyMMdd-HHmmss. For more codes, do a web-search for: c# datetime format")>
        <Browsable(True)>
        Public Property DateTimeFormatting As String = "yyyyMMdd-HHmmss"

#End Region

    End Class

End Namespace
