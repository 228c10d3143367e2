Namespace AppFramework.Settings

    ''' <summary>
    ''' The application's identity and the framework features it uses; set in code before App.Initialize.
    ''' </summary>
    Public Class ApplicationSettings

        ''' <summary> How plugins are handled. </summary>
        Public Enum PluginMode
            ''' <summary> No plugin folders, scan or plugin files. </summary>
            DisablePlugins
            ''' <summary> Plugin DLLs are scanned, instantiated and initialised, and their settings saved. </summary>
            Enabled
            ''' <summary> As Enabled: plugin DLLs plus their settings files. </summary>
            DllsAndXml
            ''' <summary> As Enabled, but plugin settings are not saved on exit. </summary>
            ScanInstantiateInitializeNoSettings
        End Enum

        Friend _name As String
        Friend _nameAppPath As String

        ''' <summary> The application name given to App. </summary>
        Public ReadOnly Property Name As String
            Get
                Return Me._name
            End Get
        End Property

        ''' <summary> The name used in the file system paths. </summary>
        Public ReadOnly Property NameAppPath As String
            Get
                Return Me._nameAppPath
            End Get
        End Property

        ''' <summary> The name shown to the user. </summary>
        Public Property NameReadable As String

        Public Property EnableVisualStyles As Boolean = True
        Public Property SetCompatibleFontRendering As Boolean
        ''' <summary> Only one instance may run (unless started with "nomutex"). </summary>
        Public Property SingleInstance As Boolean = True
        Public Property EnableLanguages As Boolean
        Public Property EnableTheming As Boolean
        ''' <summary> Raise App's application-exit and network events. </summary>
        Public Property EnableEvents As Boolean
        Public Property EnablePlugins As PluginMode = PluginMode.DisablePlugins
        ''' <summary> Milliseconds of user inactivity before App.UserIdle is raised; 0 turns it off. </summary>
        Public Property UserIdleEventInterval As Integer

    End Class

End Namespace
