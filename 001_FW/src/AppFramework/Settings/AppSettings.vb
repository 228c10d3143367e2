Namespace AppFramework.Settings

    ''' <summary>
    ''' All settings of the application (App.Settings). The Custom settings (the type given to App.Initialize)
    ''' are kept in Locations.File.Settings.
    ''' </summary>
    Public Class AppSettings

        Private ReadOnly _parent As App

        ''' <summary> Set by App.Initialize: the Custom settings came from the settings file. </summary>
        Friend _isCustomFromDisk As Boolean

        Public Sub New(ByVal parent As App)
            Me._parent = parent
            Me.Logging = New LoggingSettings(parent)
            Me.System = New SystemSettings(parent)
        End Sub

        Public ReadOnly Property Application As New ApplicationSettings
        Public ReadOnly Property About As New AboutSettings
        Public ReadOnly Property Logging As LoggingSettings
        Public ReadOnly Property Startup As New StartupSettings
        Public ReadOnly Property BackupRestore As New BackupRestoreSettings

        ''' <summary> Window metrics and stored values (Locations.File.System); replaced by App.Initialize. </summary>
        Public Property System As SystemSettings

        ''' <summary> The application's own settings object. </summary>
        Public Property Custom As Object

        ''' <summary> False stops App.Exit from saving the Custom settings. </summary>
        Public Property SaveSettings As Boolean = True

        ''' <summary> Prefixed with "-" to the names of the settings files. </summary>
        Public Property PrependFilenames As String = ""

        ''' <summary> Loads the Custom settings file as <typeparamref name="T"/>; Nothing when missing or unreadable. </summary>
        Public Shared Function Load(Of T)(ByVal parent As App) As T
            Dim result As Object = SettingsSerializer.Load(GetType(T), parent.Locations.File.Settings, parent.Serializer)
            If TypeOf result Is T Then Return DirectCast(result, T)
            Return Nothing
        End Function

        ''' <summary> Saves the Custom settings to Locations.File.Settings. </summary>
        Public Sub Save()
            If Me.Custom Is Nothing Then Return
            SettingsSerializer.Save(Me.Custom, Me.Custom.GetType(), Me._parent.Locations.File.Settings, Me._parent.Serializer)
        End Sub

        ''' <summary> Removes the updater's temp folder (Updates-Temp) that an earlier run left behind. </summary>
        Public Sub PerformMaintenance()
            Dim locations As LocationsSettings = Me._parent.Locations
            Try
                If Not String.IsNullOrEmpty(locations.Path._updatesTemp) AndAlso Global.System.IO.Directory.Exists(locations.Path._updatesTemp) Then Global.System.IO.Directory.Delete(locations.Path._updatesTemp, True)
            Catch ex As Exception
                Me._parent.Logging.Add("Maintenance: " & ex.Message, AppFramework.Logging.LogLevel.Warning, "Startup")
            End Try
        End Sub

    End Class

End Namespace
