' Gives plugins read-only access to the main form. The backing field is set only by code in this
' assembly or by derived classes.
Namespace Plugins
	<System.Xml.Serialization.XmlType("WoLEX.Plugins.MainForm")>
	Public Class MainForm

		Protected Friend _form As Forms.Main

#Region "Properties"

		Public ReadOnly Property Form As Forms.Main
			Get
				Return _form
			End Get
		End Property

#End Region

	End Class
End Namespace
