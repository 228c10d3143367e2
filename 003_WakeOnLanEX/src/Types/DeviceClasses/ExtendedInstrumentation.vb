' Keeps per-device window placement and a list of instrument ids, and copies the placement to and
' from a WakeOnLanEX.Forms.Instrumentation window. ApplyMetrics pushes a stored Metric onto a
' form. UpdateMetrics reads the form back into Metric, creating it on the first change. The
' ShouldSerialize methods let serializers skip an empty Metric or an empty id list, and Instrument
' is a read-only record filled through its constructor.
Namespace Types.DeviceClasses
	<Xml.Serialization.XmlTypeAttribute("Types.DeviceClasses.ExtendedInstrumentation")>
	Public Class ExtendedInstrumentation
		Sub New()
		End Sub

		''' <summary>
		''' Only this constructor sets Parent; an instance from the parameterless one, as
		''' serializers build, has Parent Nothing.
		''' </summary>
		Public Sub New(parent As Device)
			_parent = parent
		End Sub

		#Region "(Private) - Members"
		Private _parent As Device

		Private _metrics As Metric

		Private _instrumentGuids As New List(Of String)

		#End Region

		#Region "Properties - Public"
		''' <summary>
		''' Ignored by XML and JSON so that saving this object does not write the owning Device out
		''' with it.
		''' </summary>
		<System.Xml.Serialization.XmlIgnore(), ComponentModel.Browsable(False), Newtonsoft.Json.JsonIgnore()>
		Public ReadOnly Property Parent As Device
			Get
				Return _parent
			End Get
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description("")>
		Public Property Metrics As Metric
			Get
				Return _metrics
			End Get
			Set(value As Metric)
				_metrics = value
			End Set
		End Property

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced), ComponentModel.Browsable(False)>
		Public Function ShouldSerializeMetrics() As Boolean
			' Metrics are written when either Size or Location is set, so a stored position alone
			' survives a save.
			Return If(_metrics Is Nothing, False, Not _metrics.Size.IsEmpty OrElse Not _metrics.Location.IsEmpty)
		End Function

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description("")>
		Public Property InstrumentGuids As List(Of String)
			Get
				Return _instrumentGuids
			End Get
			Set(value As List(Of String))
				_instrumentGuids = value
			End Set
		End Property

		<ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced), ComponentModel.Browsable(False)>
		Public Function ShouldSerializeInstrumentGuids() As Boolean
			Return (Not _instrumentGuids Is Nothing AndAlso _instrumentGuids.Count > 0)
		End Function
		#End Region

		#Region "Types"
		Public Class Metric
			Sub New()
			End Sub

			''' <summary>
			''' A DefaultValue of 0,0 lets serializers and designers treat an unset size as the
			''' default; Size.IsEmpty is also what ApplyMetrics and ShouldSerializeMetrics test.
			''' </summary>
			<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description(""), ComponentModel.DefaultValue(GetType(Size), "0,0")>
			Public Property Size As New Size(0, 0)

			<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description(""), ComponentModel.DefaultValue(GetType(Point), "0,0")>
			Public Property Location As New Point(0, 0)
		End Class

		Public Class Instrument
			Sub New()
			End Sub

			''' <summary> Also the one JSON reads an instrument through, its values being read-only. </summary>
			<Newtonsoft.Json.JsonConstructor>
			Sub New(category As String, name As String, guid As String, description As String, className As String, propertyName As String)
				_category = category
				_name = name
				_guid = guid
				_description = description
				_className = className
				_propertyName = propertyName
			End Sub

			''' <summary>
			''' Fields start as empty strings, so an Instrument from the parameterless constructor
			''' returns empty text rather than Nothing.
			''' </summary>
			Private _name As String = ""
			Private _guid As String = ""
			Private _category As String = ""
			Private _description As String = ""
			Private _className As String = ""
			Private _propertyName As String = ""

			Public ReadOnly Property Name As String
				Get
					Return _name
				End Get
			End Property

			Public ReadOnly Property Guid As String
				Get
					Return _guid
				End Get
			End Property

			<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.Description(""), ComponentModel.DefaultValue("")>
			Public ReadOnly Property Category As String
				Get
					Return _category
				End Get
			End Property

			Public ReadOnly Property Description As String
				Get
					Return _description
				End Get
			End Property

			Public ReadOnly Property ClassName As String
				Get
					Return _className
				End Get
			End Property

			Public ReadOnly Property PropertyName As String
				Get
					Return _propertyName
				End Get
			End Property
		End Class

		#End Region

		#Region "Functions"
		''' <summary>
		''' Returns False and leaves the form alone when nothing is stored. An empty size is skipped
		''' so the form keeps its own, but the location is always set: with Location 100,50 and Size
		''' 0,0 the form moves to 100,50 at its current size and True is returned.
		''' </summary>
		Friend Function ApplyMetrics(form As WakeOnLanEX.Forms.Instrumentation) As Boolean
			If _metrics Is Nothing Then Return False

			If Not _metrics.Size.IsEmpty Then form.Size = _metrics.Size

			form.Location = _metrics.Location
			Return True
		End Function

		Friend Function UpdateMetrics(form As WakeOnLanEX.Forms.Instrumentation) As Boolean
			' A form at 0,0 sized exactly 342 by 347 counts as unchanged, and the method returns
			' False without touching Metrics.
			Dim hasChanges As Boolean = Not form.Location.IsEmpty OrElse (Not (form.Size.Width = 342 AndAlso form.Size.Height = 347))
			If Not hasChanges Then Return False

			If _metrics Is Nothing Then _metrics = New Metric()

			' Each part is stored only when it differs from that baseline, so a stored value is
			' never cleared: a form moved back to 0,0 but resized keeps its old stored location.
			If Not form.Location.IsEmpty Then _metrics.Location = form.Location
			If Not (form.Size.Width = 342 AndAlso form.Size.Height = 347) Then _metrics.Size = form.Size

			Return True
		End Function
		#End Region
	End Class
End Namespace
