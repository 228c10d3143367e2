Imports System.Xml.Serialization
Imports FW
Imports FW.AppFramework.Plugins
Imports TD.Forms

Namespace Plugin
''' <summary>
''' Describes the Application Plugin Host
''' </summary>
<XmlTypeAttribute("TD.Plugin.Host")> _
Public Class Host
	Inherits PluginHost

	''' <summary>
	''' One Forms collection is created along with the host, and the read-only Forms property
	''' returns that same instance on every read.
	''' </summary>
	Private _forms As New Forms

	Public Sub New(app As AppFramework.App)
		MyBase.New(app)
	End Sub

	Public ReadOnly Property Forms As Forms
		Get
			Return _forms
		End Get
	End Property

End Class
End Namespace
