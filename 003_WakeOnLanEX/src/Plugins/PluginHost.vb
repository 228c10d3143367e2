' Extends the framework plugin host so plugins can reach the application's main form and its
' address-book list. The form is created once with the host. The list is read from
' Core.AddressBooks each time it is asked for. A nested Resources class gives one status icon per
' entry state.
Imports System.Xml.Serialization
Imports FW

Namespace Plugins
<XmlType("WoLEX.Plugins.PluginHost")> Public Class PluginHost
	Inherits FW.AppFramework.Plugins.PluginHost

#Region " Properties - Classes "
	''' <summary>
	''' Built as a field initializer, so each host has its own form from construction onward.
	''' </summary>
	Private _mainForm As New MainForm
	Public ReadOnly Property MainForm As MainForm
		Get
			Return _mainForm
		End Get
	End Property

#End Region

#Region " Properties "
	Private _AddressBooks As List(Of Types.AddressBook)
	Public ReadOnly Property AddressBooks As List(Of Types.AddressBook)
		Get
			' Read from Core.AddressBooks on every get rather than cached in this class.
			Return Core.AddressBooks.List
		End Get
	End Property

#End Region

	Public Sub New(ByVal app As AppFramework.App)
		MyBase.New(app)
	End Sub

#Region " Sub Class Resources "
	''' <summary>
	''' Shared lookups only, mapping the offline, error, online and unknown states to the grey, red,
	''' green and yellow bullet images.
	''' </summary>
	Public NotInheritable Class Resources

		Public Shared ReadOnly Property IconEntryOffline16 As Image
			Get
				Return My.Resources.bullet_ball_glass_grey
			End Get
		End Property
		Public Shared ReadOnly Property IconEntryError16 As Image
			Get
				Return My.Resources.bullet_ball_glass_red
			End Get
		End Property
		Public Shared ReadOnly Property IconEntryOnline16 As Image
			Get
				Return My.Resources.bullet_ball_glass_green
			End Get
		End Property
		Public Shared ReadOnly Property IconEntryUnknown16 As Image
			Get
				Return My.Resources.bullet_ball_glass_yellow
			End Get
		End Property

	End Class

#End Region

End Class
End Namespace
