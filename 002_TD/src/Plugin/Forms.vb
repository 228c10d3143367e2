Imports System.Xml.Serialization
Imports TD.Forms

Namespace Plugin
''' <summary>
''' Provides a class to save hooking form references in for the host, so they can be
''' Queued and passed to the host.
''' </summary>
<XmlTypeAttribute("TD.Plugin.Forms")> _
Public Class Forms
#Region "Fields"
	Protected Friend _main As Main

	Protected Friend _queue As Queue
#End Region 'Fields

#Region "Events"
	Public Event QueueOpen(form As Queue)
#End Region 'Events

#Region "Properties"

	Public ReadOnly Property Main As Main
		Get
			Return _main
		End Get
	End Property

	Public ReadOnly Property Queue As Queue
		Get
			Return _queue
		End Get
	End Property

#End Region 'Properties

#Region "Methods"
	Friend Sub RaiseEvent_QueueOpen(form As Queue)
		RaiseEvent QueueOpen(form)
	End Sub
#End Region 'Methods

End Class
End Namespace
