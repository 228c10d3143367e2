Imports FW.ExtensionMethods

Namespace AppFramework.Settings

    ''' <summary>
    ''' The folders, files and web addresses the application uses. App.SetupPaths fills in the standard ones.
    ''' </summary>
    Public Class LocationsSettings

        Private ReadOnly _parent As App

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

        ''' <summary> The result of copying the settings between the AppData and application folders. </summary>
        Public Enum FileResult
            None
            ErrorCreateFile
            ErrorCopy
        End Enum

        Public ReadOnly Property Path As New PathLocations
        Public ReadOnly Property File As New FileLocations
        Public ReadOnly Property Web As New WebLocations

        ''' <summary> Write the locations to the registry (HKCU\Software\NameAppPath\Locations) at startup. </summary>
        Public Property SaveLocationsInRegistry As Boolean

        ''' <summary> Files and folders deleted when the application exits. </summary>
        Public ReadOnly Property CleanUps As New List(Of CleanUpEntry)

#Region " Nested Types "

        ''' <summary> A file or folder to delete on exit. </summary>
        Public Class CleanUpEntry
            Public Enum CleanUpEntryType
                Directory
                File
            End Enum
            Friend _type As CleanUpEntryType
            Friend _path As String
            Public Sub New(ByVal type As CleanUpEntryType, ByVal path As String)
                Me._type = type
                Me._path = path
            End Sub
        End Class

        ''' <summary> The standard folders, plus Custom ones created by App.Run. </summary>
        Public Class PathLocations
            Friend _application, _applicationDataBase, _applicationData, _pgo, _plugins, _logs, _applicationFonts,
                   _pluginSettings, _updates, _updatesTemp, _themes, _languages, _tools As String
            Public ReadOnly Property Application As String
                Get
                    Return Me._application
                End Get
            End Property
            Public ReadOnly Property ApplicationData As String
                Get
                    Return Me._applicationData
                End Get
            End Property
            Public ReadOnly Property PGO As String
                Get
                    Return Me._pgo
                End Get
            End Property
            Public ReadOnly Property Plugins As String
                Get
                    Return Me._plugins
                End Get
            End Property
            Public ReadOnly Property PluginSettings As String
                Get
                    Return Me._pluginSettings
                End Get
            End Property
            Public ReadOnly Property Logs As String
                Get
                    Return Me._logs
                End Get
            End Property
            Public ReadOnly Property Themes As String
                Get
                    Return Me._themes
                End Get
            End Property
            Public ReadOnly Property Languages As String
                Get
                    Return Me._languages
                End Get
            End Property
            Public ReadOnly Property Updates As String
                Get
                    Return Me._updates
                End Get
            End Property
            Public ReadOnly Property Tools As String
                Get
                    Return Me._tools
                End Get
            End Property
            ''' <summary> Folders searched for assemblies the runtime cannot find. </summary>
            Public ReadOnly Property AssemblyResolves As New List(Of String)
            Public ReadOnly Property Custom As New Dictionary(Of String, String)
        End Class

        ''' <summary> The standard files, plus Custom ones. </summary>
        Public Class FileLocations
            Friend _portable, _lock, _application, _settings, _system, _statistics, _license, _plugins,
                   _restarting, _log, _archiver As String
            ''' <summary> The marker file beside the executable that turns on portable mode. </summary>
            Public ReadOnly Property Portable As String
                Get
                    Return Me._portable
                End Get
            End Property
            Public ReadOnly Property Application As String
                Get
                    Return Me._application
                End Get
            End Property
            Public ReadOnly Property Settings As String
                Get
                    Return Me._settings
                End Get
            End Property
            Public ReadOnly Property System As String
                Get
                    Return Me._system
                End Get
            End Property
            Public ReadOnly Property Statistics As String
                Get
                    Return Me._statistics
                End Get
            End Property
            Public ReadOnly Property Log As String
                Get
                    Return Me._log
                End Get
            End Property
            ''' <summary> Tools\7z.exe beside the executable, if present. </summary>
            Public ReadOnly Property Archiver As String
                Get
                    Return Me._archiver
                End Get
            End Property
            ''' <summary> The profile file name used for PGO. </summary>
            Public Property PGO As String
            Public ReadOnly Property Custom As New Dictionary(Of String, String)
        End Class

        ''' <summary> Web addresses by key. </summary>
        Public Class WebLocations
            Public ReadOnly Property Custom As New Dictionary(Of String, Uri)
        End Class

#End Region

#Region " Methods "

        ''' <summary> Writes the standard locations under HKCU\Software\NameAppPath\Locations. </summary>
        Public Sub CreateLocationRegistryKeys()
            Using key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(String.Format("Software\{0}\Locations", Me._parent.Settings.Application.NameAppPath))
                key.SetValue("ApplicationData", If(Me.Path.ApplicationData, ""))
                key.SetValue("Settings", If(Me.File.Settings, ""))
                key.SetValue("System", If(Me.File.System, ""))
                key.SetValue("Statistics", If(Me.File.Statistics, ""))
                key.SetValue("Logs", If(Me.Path.Logs, ""))
            End Using
        End Sub

        ''' <summary>
        ''' Returns the name of a new file in the system's temp folder ("prefix-guid.extension"), free for the caller to
        ''' write; when <paramref name="create"/> is True the file is first created and removed again to check that it
        ''' can be, and "" is returned when it cannot.
        ''' </summary>
        Public Function GetTempFile(ByVal extension As String, ByVal prefix As String, ByVal create As Boolean) As String
            Dim name As String = Global.System.IO.Path.Combine(Global.System.IO.Path.GetTempPath(),
                                                               String.Format("{0}-{1:N}.{2}", prefix, Guid.NewGuid(), extension.TrimStart("."c)))
            If create Then
                Try
                    Global.System.IO.File.WriteAllBytes(name, New Byte() {})
                    Global.System.IO.File.Delete(name)
                Catch ex As Exception
                    Return ""
                End Try
            End If
            Return name
        End Function

        ''' <summary>
        ''' Turns portable mode on: creates the portable marker file (if <paramref name="createPortableFile"/>),
        ''' copies the AppData settings into the application's Settings folder and switches App to it.
        ''' </summary>
        Public Function CopyAppDataToApp(ByVal createPortableFile As Boolean, ByVal overwrite As Boolean) As FileResult
            Dim target As String = Global.System.IO.Path.Combine(Me.Path.Application, "Settings")
            If createPortableFile Then
                Try
                    Global.System.IO.File.WriteAllBytes(Me.File.Portable, New Byte() {})
                Catch ex As Exception
                    Return FileResult.ErrorCreateFile
                End Try
            End If
            If Not CopyFolder(Me.Path.ApplicationData, target, overwrite) Then Return FileResult.ErrorCopy
            Me._parent.IsPortable = True
            Return FileResult.None
        End Function

        ''' <summary>
        ''' Turns portable mode off: deletes the portable marker file, copies the application's Settings folder
        ''' into the user's AppData folder and switches App to it.
        ''' </summary>
        Public Function CopyAppToAppData(ByVal overwrite As Boolean) As FileResult
            Dim name As String = If(String.IsNullOrEmpty(Me._parent.Settings.Application.NameAppPath), Me._parent.Settings.Application.Name, Me._parent.Settings.Application.NameAppPath)
            Dim target As String = Global.System.IO.Path.Combine(Me.Path._applicationDataBase, name.MakeFilesystemLegal())
            Try
                Global.System.IO.File.Delete(Me.File.Portable)
            Catch ex As Exception
                Return FileResult.ErrorCreateFile
            End Try
            If Not CopyFolder(Me.Path.ApplicationData, target, overwrite) Then Return FileResult.ErrorCopy
            Me._parent.IsPortable = False
            Return FileResult.None
        End Function

        ''' <summary> Copies a folder tree; False on any failure. </summary>
        Private Shared Function CopyFolder(ByVal source As String, ByVal target As String, ByVal overwrite As Boolean) As Boolean
            Try
                For Each folder As String In Global.System.IO.Directory.GetDirectories(source, "*", Global.System.IO.SearchOption.AllDirectories)
                    Global.System.IO.Directory.CreateDirectory(Global.System.IO.Path.Combine(target, folder.Substring(source.Length).TrimStart(Global.System.IO.Path.DirectorySeparatorChar)))
                Next
                Global.System.IO.Directory.CreateDirectory(target)
                For Each file As String In Global.System.IO.Directory.GetFiles(source, "*", Global.System.IO.SearchOption.AllDirectories)
                    Dim destination As String = Global.System.IO.Path.Combine(target, file.Substring(source.Length).TrimStart(Global.System.IO.Path.DirectorySeparatorChar))
                    If overwrite OrElse Not Global.System.IO.File.Exists(destination) Then Global.System.IO.File.Copy(file, destination, True)
                Next
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

#End Region

    End Class

End Namespace
