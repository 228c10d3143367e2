' Theme values for a whole form are held here: colours, background image, font, border style,
' opacity and transparency key. They are stored as XML attributes, and each colour goes through a
' ColorTranslator string companion. Unlike the control theme types, this class has no base class,
' and Apply assigns everything to the Form directly. Only the font is guarded by a presence check.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Xml.Serialization

Imports System.ComponentModel

Imports WakeOnLanEX.Helpers

Namespace Types.Theming.Types

    ''' <summary>
    ''' The field defaults below are what a form receives when its theme element omits an attribute,
    ''' because Apply assigns each one unconditionally except the font.
    ''' </summary>
    <Serializable()> _
    Public Class Window
        Private _backColour As Color = SystemColors.Window
        Private _ForeColour As Color = SystemColors.WindowText
        Private _backgroundImage As String = ""
        Private _backgroundImageLayout As ImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Private _fontName As String = ""
        Private _fontSize As Single = 8.25
        Private _fontStyle As FontStyle = FontStyle.Regular
        Private _formBorderStyle As FormBorderStyle = FormBorderStyle.Sizable
        Private _opacity As Single = 1.0
        ''' <summary>
        ''' Color.Empty is the default, so a form gets no transparency key unless the theme names a
        ''' colour.
        ''' </summary>
        Private _transparencyKey As Color = Color.Empty

        <Browsable(True), Category(""), Description(""), XmlIgnore()> _
        Public Property BackColour() As Color
            Get
                Return Me._backColour
            End Get
            Set(ByVal value As Color)
                Me._backColour = value
            End Set
        End Property
        <Browsable(False), XmlAttribute("BackColour")> _
        Public Property XmlBackColour() As String
            Get
                Return ColorTranslator.ToHtml(Me._backColour)
            End Get
            Set(ByVal value As String)
                Me._backColour = ColorTranslator.FromHtml(value)
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlIgnore()> _
        Public Property ForeColour() As Color
            Get
                Return Me._ForeColour
            End Get
            Set(ByVal value As Color)
                Me._ForeColour = value
            End Set
        End Property
        <Browsable(False), XmlAttribute("ForeColour")> _
        Public Property XmlForeColour() As String
            Get
                Return ColorTranslator.ToHtml(Me._ForeColour)
            End Get
            Set(ByVal value As String)
                Me._ForeColour = ColorTranslator.FromHtml(value)
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property BackgroundImage() As String
            Get
                Return Me._backgroundImage
            End Get
            Set(ByVal value As String)
                Me._backgroundImage = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property BackgroundImageLayout() As ImageLayout
            Get
                Return Me._backgroundImageLayout
            End Get
            Set(ByVal value As ImageLayout)
                Me._backgroundImageLayout = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property FontName() As String
            Get
                Return Me._fontName
            End Get
            Set(ByVal value As String)
                Me._fontName = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property FontSize() As Single
            Get
                Return Me._fontSize
            End Get
            Set(ByVal value As Single)
                Me._fontSize = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property FontStyle() As FontStyle
            Get
                Return Me._fontStyle
            End Get
            Set(ByVal value As FontStyle)
                Me._fontStyle = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property FormBorderStyle() As FormBorderStyle
            Get
                Return Me._formBorderStyle
            End Get
            Set(ByVal value As FormBorderStyle)
                Me._formBorderStyle = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Opacity() As Single
            Get
                Return Me._opacity
            End Get
            Set(ByVal value As Single)
                Me._opacity = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlIgnore()> _
        Public Property TransparencyKey() As Color
            Get
                Return Me._transparencyKey
            End Get
            Set(ByVal value As Color)
                Me._transparencyKey = value
            End Set
        End Property
        ''' <summary>
        ''' This is the XML form of TransparencyKey, converted by ColorTranslator in the same way as
        ''' the back and fore colours.
        ''' </summary>
        <Browsable(False), XmlAttribute("TransparencyKey")> _
        Public Property XmlTransparencyKey() As String
            Get
                Return ColorTranslator.ToHtml(Me._transparencyKey)
            End Get
            Set(ByVal value As String)
                Me._transparencyKey = ColorTranslator.FromHtml(value)
            End Set
        End Property
        ''' <summary>
        ''' This is a plain Sub rather than an overload, because Window does not derive from the
        ''' shared Control theme type. It sets ten form properties in sequence.
        ''' </summary>
        Friend Sub Apply(ByVal form As Form)
            form.BackColor = Me._backColour
            form.ForeColor = Me._ForeColour
            ' The non-empty check used elsewhere is absent here, so the form's BackgroundImage is
            ' always replaced by whatever File.LoadThemeImage returns for the stored path.
            form.BackgroundImage = File.LoadThemeImage(Me._backgroundImage)
            form.BackgroundImageLayout = Me._backgroundImageLayout
            ' A new Font is built only when a name is present. Otherwise FontSize and FontStyle
            ' are ignored, and the form keeps its font.
            If Me._fontName.Length > 0 Then
                form.Font = New Font(Me._fontName, Me._fontSize, Me._fontStyle)
            End If
            form.FormBorderStyle = Me._formBorderStyle
            ' _opacity is a Single and widens to the Double that Form.Opacity takes. The default
            ' 1.0 leaves the form fully opaque.
            form.Opacity = Me._opacity
            form.TransparencyKey = Me._transparencyKey
        End Sub
    End Class
End Namespace
