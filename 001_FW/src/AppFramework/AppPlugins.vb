Imports System.Xml.Linq
Imports FW.AppFramework.Plugins
Imports FW.AppFramework.Settings

Namespace AppFramework

    ''' <summary>
    ''' The application's plugins: the public IPlugin classes of the DLLs in Locations.Path.Plugins. With no
    ''' plugin DLLs the list stays empty and every method does nothing.
    ''' </summary>
    Public Class AppPlugins

        Private ReadOnly _parent As App
        Private ReadOnly errored As New List(Of String)

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

        ''' <summary> The plugins found by <see cref="ScanPlugins"/>. </summary>
        Public ReadOnly Property List As New List(Of Plugin)

        Private _licenseLoadFailed As Boolean

        ''' <summary> True when the licence file (Locations.File License) exists but could not be read. </summary>
        Public ReadOnly Property LicenseLoadFailed As Boolean
            Get
                Return Me._licenseLoadFailed
            End Get
        End Property

        ''' <summary> App.Run asks the user about a failed licence load (and exits on Cancel). </summary>
        Public Property ShowDialogOnLicenseLoadFailure As Boolean = True

        ''' <summary> Moves plugin DLLs waiting in Updates\Plugins into the Plugins folder, replacing the old ones. </summary>
        Public Sub UpdatePlugins()
            Dim pending As String = Global.System.IO.Path.Combine(Me._parent.Locations.Path.Updates, "Plugins")
            If Not Global.System.IO.Directory.Exists(pending) Then Return
            For Each file As String In Global.System.IO.Directory.GetFiles(pending, "*.dll")
                Try
                    Global.System.IO.File.Copy(file, Global.System.IO.Path.Combine(Me._parent.Locations.Path.Plugins, Global.System.IO.Path.GetFileName(file)), True)
                    Global.System.IO.File.Delete(file)
                    Me._parent.AddLogEntryIfEnabled("Plugin updated: " & Global.System.IO.Path.GetFileName(file), Logging.LogLevel.Information, "Plugins")
                Catch ex As Exception
                    Me._parent.AddLogEntryIfEnabled(String.Format("Plugin {0} not updated: {1}", file, ex.Message), Logging.LogLevel.Error, "Plugins")
                End Try
            Next
        End Sub

        ''' <summary> Loads the plugin DLLs, creates their IPlugin classes, then loads the licence file. </summary>
        Public Sub ScanPlugins()
            Me.List.Clear()
            Me.errored.Clear()
            Dim folder As String = Me._parent.Locations.Path.Plugins
            If Not String.IsNullOrEmpty(folder) AndAlso Global.System.IO.Directory.Exists(folder) Then
                For Each file As String In Global.System.IO.Directory.GetFiles(folder, "*.dll")
                    Try
                        For Each type As Type In Reflection.Assembly.LoadFrom(file).GetExportedTypes()
                            If type.IsClass AndAlso Not type.IsAbstract AndAlso GetType(IPlugin).IsAssignableFrom(type) Then
                                Me.List.Add(New Plugin(DirectCast(Activator.CreateInstance(type), IPlugin), file))
                            End If
                        Next
                    Catch ex As Exception
                        Me.errored.Add(Global.System.IO.Path.GetFileName(file))
                        Me._parent.AddLogEntryIfEnabled(String.Format("Plugin {0} not loaded: {1}", file, ex.Message), Logging.LogLevel.Error, "Plugins")
                    End Try
                Next
            End If
            Me.LoadLicenseFile()
        End Sub

        ''' <summary> Reads the licence file, if there is one; an unreadable one sets <see cref="LicenseLoadFailed"/>. </summary>
        Private Sub LoadLicenseFile()
            Dim file As String = Me._parent.Locations.File._license
            Me._licenseLoadFailed = False
            If String.IsNullOrEmpty(file) OrElse Not Global.System.IO.File.Exists(file) Then Return
            Try
                If Me._parent.Serializer = App.SerializerFlag.Json Then
                    Newtonsoft.Json.Linq.JToken.Parse(Global.System.IO.File.ReadAllText(file))
                Else
                    XDocument.Load(file)
                End If
            Catch ex As Exception
                Me._licenseLoadFailed = True
                Me._parent.AddLogEntryIfEnabled("The licence file could not be loaded: " & ex.Message, Logging.LogLevel.Fatal, "Plugins")
            End Try
        End Sub

        ''' <summary> Initialises a plugin with App.PluginHost and its settings file. </summary>
        Public Function Initialize(ByVal plugin As Plugin) As PluginInitializationResult
            If plugin.IsInitialized Then Return PluginInitializationResult.AlreadyInitialized
            Try
                If Not plugin.IPlugin.Initialize(Me._parent.PluginHost, Me.SettingsFile(plugin)) Then Return PluginInitializationResult.Failed
            Catch ex As Exception
                Me._parent.AddLogEntryIfEnabled(String.Format("Plugin {0} failed: {1}", plugin.Name, ex.Message), Logging.LogLevel.Error, "Plugins")
                Return PluginInitializationResult.Exception
            End Try
            plugin.IsInitialized = True
            Return PluginInitializationResult.Success
        End Function

        ''' <summary> Returns the file name of a plugin DLL that failed to load and contains <paramref name="name"/>, or "". </summary>
        Public Function GetErroredPluginByName(ByVal name As String) As String
            Return If(Me.errored.FirstOrDefault(Function(f) f.IndexOf(name, StringComparison.OrdinalIgnoreCase) >= 0), "")
        End Function

        ''' <summary> Tells the initialised plugins that the application is shutting down. </summary>
        Public Sub NotifyOfShutdown()
            For Each plugin As Plugin In Me.List.Where(Function(p) p.IsInitialized)
                Try
                    plugin.IPlugin.OnAppShutdown()
                Catch ex As Exception
                    Me._parent.AddLogEntryIfEnabled(String.Format("Plugin {0} shutdown: {1}", plugin.Name, ex.Message), Logging.LogLevel.Error, "Plugins")
                End Try
            Next
        End Sub

        ''' <summary> Has each initialised plugin save its settings to Locations.Path.PluginSettings. </summary>
        Public Sub SavePluginsSettings()
            For Each plugin As Plugin In Me.List.Where(Function(p) p.IsInitialized)
                Try
                    plugin.IPlugin.SaveSettings(Me.SettingsFile(plugin))
                Catch ex As Exception
                    Me._parent.AddLogEntryIfEnabled(String.Format("Plugin {0} settings: {1}", plugin.Name, ex.Message), Logging.LogLevel.Error, "Plugins")
                End Try
            Next
        End Sub

        ''' <summary> Saves the list of plugins (name, GUID, version, file) to Locations.File Plugins. </summary>
        Public Sub Save()
            If Me.List.Count = 0 Then Return
            SettingsSerializer.Save(Me.List, GetType(List(Of Plugin)), Me._parent.Locations.File._plugins, Me._parent.Serializer)
        End Sub

        Private Function SettingsFile(ByVal plugin As Plugin) As String
            Dim name As String = If(String.IsNullOrEmpty(plugin.Guid), Global.System.IO.Path.GetFileNameWithoutExtension(plugin.FileName), plugin.Guid)
            Return Global.System.IO.Path.Combine(Me._parent.Locations.Path.PluginSettings, name & If(Me._parent.Serializer = App.SerializerFlag.Json, ".jso", ".xml"))
        End Function

    End Class

End Namespace
