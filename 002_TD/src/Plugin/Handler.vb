Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports FW
Imports TD.Common.Messages

Namespace Plugin
''' <summary>
''' Main class for Application Plugin functions.
''' </summary>
<XmlTypeAttribute("TD.Plugin.Handler")> _
Friend Class Handler
	Friend Shared _host   As Host

	Friend Shared ReadOnly Property Host As Host
		Get
			Return _host
		End Get
	End Property

	Private Shared _registered As AppFramework.Plugins.Plugin

	Friend Shared ReadOnly Property Registered As AppFramework.Plugins.Plugin
		Get
			Return _registered
		End Get
	End Property

	''' <summary>
	''' Runs any code required to initialise the application, including loading any appropriate plugins.
	''' </summary>
	Friend Shared Sub Initialize()
		'Add the current form references into the Plugin host
		_host.Forms._main = Common.Forms.Main

		'Launch the plugins
		For Each pi As AppFramework.Plugins.Plugin In Startup.App.Plugins.List
			Startup.App.Plugins.Initialize(pi)
		Next
	End Sub

	''' <summary>
	''' Run any code required to completely terminate the application, including plugins.
	''' </summary>
	Friend Shared Sub Dispose()
	End Sub

	Friend Shared Function IsRegisteredVersionValid() As Boolean
		For Each pi As AppFramework.Plugins.Plugin In Startup.App.Plugins.List
			Select Case pi.Guid
				Case "56821F32-5D24-4E29-839D-B0B708FD4852"
					If pi.Version < Common.Features.REGISTERED_PLUGIN_MINIMUM_VERSION Then Return Common.Messages.Plugins.Registered_PluginVersionNotMet()
			End Select
		Next
		Return True
	End Function

End Class
End Namespace
