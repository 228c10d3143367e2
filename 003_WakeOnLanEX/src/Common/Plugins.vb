' Connects the plugin host to the main form and initialises every plugin the app framework has
' listed. The shared host field must be assigned before Initialize runs. Initialize gives the host
' its main form first and then initialises each plugin in list order. A plugin that fails is
' logged and the loop moves on.
Imports FW.AppFramework
Imports FW.AppFramework.Logging
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Plugins
Imports WakeOnLanEX.Startup

Namespace Common
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Plugins" )>
  Friend Class Plugins

#Region "Variables"
    ' Objects and other variables
    Friend Shared _host As PluginHost
#End Region

#Region "Properties"
    ''' <summary>
    ''' Read-only access to the shared host; it returns whatever _host currently holds, including
    ''' Nothing before it is set.
    ''' </summary>
    Friend Shared ReadOnly Property Host() As PluginHost
      Get
        Return _host
      End Get
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' _host must be set first, or the first line throws. The main form is set before the loop, so
    ''' it is already in place when each plugin is initialised.
    ''' </summary>
    Friend Shared Sub Initialize()
      _host.MainForm._form = Forms.Main

      ' Initialize the plugins (if any)
      For Each p As FW.AppFramework.Plugins.Plugin In _
        Startup.App.Plugins.List
        ' Any result other than Success is written to the log as an error with the plugin's name
        ' and result name, under the "Plugins" category.
        Dim result As FW.AppFramework.Plugins.PluginInitializationResult = Startup.App.Plugins.Initialize( p )
        If result <> FW.AppFramework.Plugins.PluginInitializationResult.Success Then
          Startup.App.Logging.Add( _
            String.Format( _
              "Error initialising plugin {0} ({1}).", _
              p.Name, _
              result.ToString() ), _
              LogLevel.Error, _
              "Plugins" _
            )
        End If
      Next p

    End Sub

    Friend Shared Sub Dispose()

    End Sub
#End Region

  End Class
End Namespace
