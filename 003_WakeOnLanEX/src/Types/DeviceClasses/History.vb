' Keeps a bounded, time-stamped log of messages for a Device, written through AddItem and
' serialized through Items. AddItem drops consecutive repeats and evicts the oldest entry once
' MaximumItems is reached. Each HistoryItem stamps its own creation time and renders as time plus
' text.
Namespace Types.DeviceClasses
	<Xml.Serialization.XmlTypeAttribute("Types.DeviceClasses.History")>
	Public Class History
		Sub New()
		End Sub

		Sub New(parent As Device)
			_parent = parent
		End Sub

		#Region "(Private) - Members"
		Private _parent As Device

		Private _maximumItems As Integer = 30

		Private _items As New List(Of HistoryItem)

		Friend Sub AddItem(text As String, Optional severity As Severities = WakeOnLanEX.Types.DeviceClasses.History.Severities.Information)
			' A MaximumItems of zero disables logging entirely, even for new text.
			If _maximumItems = 0 Then Return

			' Only the last entry is compared, so text repeated after a different message is
			' logged again.
			If _items.Count > 0 AndAlso _items(_items.Count - 1).Text = text Then Return

			Dim item As New HistoryItem(text, severity)

			' One entry is evicted per add: with MaximumItems 30 and 30 entries, a new message
			' removes the first and the count stays 30. Lowering MaximumItems below the current
			' count does not trim the list; it stays at that size from then on.
			If _items.Count >= _maximumItems Then _items.RemoveAt(0)

			_items.Add(item)
		End Sub

		#End Region

		#Region "Properties - Public"
		<System.Xml.Serialization.XmlIgnore(), ComponentModel.Browsable(False), Newtonsoft.Json.JsonIgnore()>
		Public ReadOnly Property Parent As Device
			Get
				Return _parent
			End Get
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description(""), ComponentModel.DefaultValue(30)>
		Public Property MaximumItems As Integer
			Get
				Return _maximumItems
			End Get
			Set(value As Integer)
				_maximumItems = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description("")>
		Public Property Items As List(Of HistoryItem)
			Get
				Return _items
			End Get
			Set(value As List(Of HistoryItem))
				_items = value
			End Set
		End Property

		''' <summary>
		''' Lets the serializers skip Items when the list is Nothing or empty.
		''' </summary>
		Public Function ShouldSerializeITems() As Boolean
			Return (Not _items Is Nothing AndAlso _items.Count > 0)
		End Function

		#End Region

		#Region "Types"
		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		Public Enum Severities
			Information
			Warning
			Fatal
		End Enum


		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
		Public Class HistoryItem
			Sub New()
			End Sub

			Sub New(text As String, Optional severity As Severities = WakeOnLanEX.Types.DeviceClasses.History.Severities.Information)
				_text = text
				_severity = severity
			End Sub

			Private _severity As Severities = WakeOnLanEX.Types.DeviceClasses.History.Severities.Information

			''' <summary>
			''' Set when the item is constructed; deserialization then overwrites it through Time.
			''' </summary>
			Private _time As Date = Date.Now

			Private _text As String = ""

			<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description(""), ComponentModel.DefaultValue(GetType(Severities), "Information")>
			Public Property Severity As Severities
				Get
					Return _severity
				End Get
				Set(value As Severities)
					_severity = value
				End Set
			End Property

			<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description("")>
			Public Property Time As Date
				Get
					Return _time
				End Get
				Set(value As Date)
					_time = value
				End Set
			End Property

			<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description(""), ComponentModel.DefaultValue("")>
			Public Property Text As String
				Get
					Return _text
				End Get
				Set(value As String)
					_text = value
				End Set
			End Property

			Public Overrides Function ToString() As String
				' With no text the default type name is returned; otherwise the output is the time
				' in current-culture format, in brackets, followed by the text.
				If String.IsNullOrEmpty(_text) Then Return MyBase.ToString()

				Return $"[{_time.ToString}] {_text}"
			End Function
		End Class

		#End Region
	End Class
End Namespace
