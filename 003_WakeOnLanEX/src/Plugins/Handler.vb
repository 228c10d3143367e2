' Reports the registered version as invalid when a plugin named ".registered." has errored, or
' when the plugin with the fixed GUID is older than the required minimum.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Common

Namespace Plugins
	<System.Xml.Serialization.XmlType("WoLEX.Plugins.Handler")> Friend Class Handler

		Friend Shared Function IsRegisteredVersionValid() As Boolean
			If Startup.App.Plugins.GetErroredPluginByName(".registered.").IsNotEmpty Then Return False

			For Each plug In Startup.App.Plugins.List
				If plug.Guid = "4BC56F71-C9A7-48DA-B10E-EC65C6EEF886" Then
					' A version below the minimum returns whatever the message helper returns, not
					' a fixed False.
					If Not (plug.Version >= Common.Features.REGISTERED_PLUGIN_MINIMUM_VERSION) Then Return Messages.Plugins.Registered_PluginVersionNotMet()
				End If
			Next

			Return True
		End Function
	End Class
End Namespace
