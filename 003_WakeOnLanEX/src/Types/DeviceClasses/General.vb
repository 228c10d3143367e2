Namespace Types.DeviceClasses
	''' <summary>
	''' Sets the XML type name XmlSerializer uses for this class in place of the one derived from
	''' the class name.
	''' </summary>
	<Xml.Serialization.XmlTypeAttribute("Types.DeviceClasses.General")>
	Public Class General
		''' <summary>
		''' XmlSerializer needs a public parameterless constructor; entries built this way have no
		''' Parent.
		''' </summary>
		Sub New()
		End Sub

		''' <summary>
		''' The only way to set Parent, since that property has no setter.
		''' </summary>
		Sub New(parent As Device)
			_parent = parent
		End Sub

		#Region "(Private) - Members"
		''' <summary>
		''' Back-reference to the owning device, kept out of XML, JSON and the property grid by the
		''' attributes on Parent.
		''' </summary>
		Private _parent As Device

		''' <summary>
		''' String fields start as "" so their getters do not return Nothing unless a caller assigns
		''' Nothing, which the setters store unchecked.
		''' </summary>
		Private _name As String = ""

		Private _notes As String = ""

		Private _group As String = ""

		Private _frontend As String = ""

		Private _isChecked As Boolean

		Private _isPreselected As Boolean

		#End Region

		#Region "Properties - Public"
		''' <summary>
		''' Serializers skip this property, so a deserialized entry's Parent depends only on which
		''' constructor created it.
		''' </summary>
		<System.Xml.Serialization.XmlIgnore(), ComponentModel.Browsable(False), Newtonsoft.Json.JsonIgnore()>
		Public ReadOnly Property Parent As Device
			Get
				Return _parent
			End Get
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category("Details"), ComponentModel.Description("The name for this entry. This is used purely for descriptive purposes so the entry can be quickly identified.")>
		Public Property Name As String
			Get
				Return _name
			End Get
			Set(value As String)
				_name = value
			End Set
		End Property

		''' <summary>
		''' An empty value equals the declared default, which XmlSerializer omits. Name has no
		''' default, so it is always written.
		''' </summary>
		<ComponentModel.Browsable(True), ComponentModel.Category("Details"), ComponentModel.DefaultValue(""), ComponentModel.Description("General notes on this entry. Can contain anything that you wish to associate with this entry.")>
		Public Property Notes As String
			Get
				Return _notes
			End Get
			Set(value As String)
				_notes = value
			End Set
		End Property

		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(""), ComponentModel.Description("An optional group to sort this entry into.")>
		Public Property Group As String
			Get
				Return _group
			End Get
			Set(value As String)
				_group = value
			End Set
		End Property

		''' <summary>
		''' Like Group, the declared default of "" lets XmlSerializer leave an empty Frontend out of
		''' the output.
		''' </summary>
		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(""), ComponentModel.Description("")>
		Public Property Frontend As String
			Get
				Return _frontend
			End Get
			Set(value As String)
				_frontend = value
			End Set
		End Property

		''' <summary>
		''' Hidden from the property grid, unlike the other flags in this class.
		''' </summary>
		<ComponentModel.Browsable(False), ComponentModel.Category(""), ComponentModel.DefaultValue(False), ComponentModel.Description("True if this entry should be pre-selected in the address book interface. Default is False.")>
		Public Property IsChecked As Boolean
			Get
				Return _isChecked
			End Get
			Set(value As Boolean)
				_isChecked = value
			End Set
		End Property

		''' <summary>
		''' A False value matches the declared default and is not written to XML, so on reading it
		''' falls back to the field's initial False.
		''' </summary>
		<ComponentModel.Browsable(True), ComponentModel.Category(""), ComponentModel.DefaultValue(False), ComponentModel.Description("")>
		Public Property IsPreselected() As Boolean
			Get
				Return _isPreselected
			End Get
			Set(ByVal value As Boolean)
				_isPreselected = value
			End Set
		End Property
		#End Region
	End Class
End Namespace
