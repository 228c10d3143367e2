' Theme values for a gradient panel are held here, read from and written to XML by XmlSerializer,
' and then copied onto a live WakeOnLanEX.Controls.GradientPanel. Each plain setting is a property
' backed by a private field and stored as an XML attribute of the same name. Each colour is kept
' out of XML as a Color and written instead through a paired string property that converts with
' ColorTranslator. Once a theme has been loaded, Apply runs the shared Control settings from the
' base class and then pushes this class's values onto the panel.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports WakeOnLanEX.Helpers

Namespace Types.Theming.Types

    ''' <summary>
    ''' The field initializers below are the values a panel gets when its theme element leaves an
    ''' attribute out. XmlSerializer builds the object with the implicit parameterless constructor
    ''' and then sets only the properties whose attributes it finds.
    ''' </summary>
    <Serializable()> _
    Public Class GradientPanel
        Inherits Theming.Types.Control
        ''' <summary>
        ''' An empty path means "no image". Apply then skips loading, and the panel keeps whatever
        ''' BackgroundImage it already had.
        ''' </summary>
        Private _backgroundImage As String = ""
        Private _backgroundImageLayout As ImageLayout = ImageLayout.None
        Private _borderStyle As BorderStyle = BorderStyle.None
        Private _displayGradient As Boolean = True
        Private _gradientAngle As Integer = 0
        Private _gradientDirection As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal
        Private _highlightAlpha As Integer = 200
        Private _highlightBottom As Integer = 4
        ''' <summary>
        ''' Like _backgroundImage, this is only loaded when it is non-empty, so an empty value
        ''' leaves the panel's current Image in place.
        ''' </summary>
        Private _image As String = ""
        Private _imageAlignment As Global.WakeOnLanEX.Controls.GradientPanel.ImageAlignmentFlag = Global.WakeOnLanEX.Controls.GradientPanel.ImageAlignmentFlag.None
        Private _imageOffsetX As Integer = 14
        Private _imageOffsetY As Integer = 11
        ''' <summary>
        ''' Start, centre and end colours go to the panel's LeftColor, MiddleColor and RightColor in
        ''' Apply, so the names differ between theme file and control.
        ''' </summary>
        Private _startColour As Color = SystemColors.Control
        Private _centreColour As Color = SystemColors.AppWorkspace
        Private _endColour As Color = SystemColors.ControlLightLight
        Private _panelStyle As Global.WakeOnLanEX.Controls.GradientPanel.GradientStyle = Global.WakeOnLanEX.Controls.GradientPanel.GradientStyle.Normal
        Private _titleColour As Color = SystemColors.ControlText
        Private _titleOffsetX As Integer = 14
        Private _titleOffsetY As Integer = 16

        ''' <summary>
        ''' XmlSerializer writes enum attributes by member name, so this value appears as text such
        ''' as "None" or "Stretch", not as a number.
        ''' </summary>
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
        Public Property BorderStyle() As BorderStyle
            Get
                Return Me._borderStyle
            End Get
            Set(ByVal value As BorderStyle)
                Me._borderStyle = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property DisplayGradient() As Boolean
            Get
                Return Me._displayGradient
            End Get
            Set(ByVal value As Boolean)
                Me._displayGradient = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property GradientAngle() As Integer
            Get
                Return Me._gradientAngle
            End Get
            Set(ByVal value As Integer)
                Me._gradientAngle = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property GradientDirection() As Drawing2D.LinearGradientMode
            Get
                Return Me._gradientDirection
            End Get
            Set(ByVal value As Drawing2D.LinearGradientMode)
                Me._gradientDirection = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property HighlightAlpha() As Integer
            Get
                Return Me._highlightAlpha
            End Get
            Set(ByVal value As Integer)
                Me._highlightAlpha = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property HighlightBottom() As Integer
            Get
                Return Me._highlightBottom
            End Get
            Set(ByVal value As Integer)
                Me._highlightBottom = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Image() As String
            Get
                Return Me._image
            End Get
            Set(ByVal value As String)
                Me._image = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property ImageAlignment() As Global.WakeOnLanEX.Controls.GradientPanel.ImageAlignmentFlag
            Get
                Return Me._imageAlignment
            End Get
            Set(ByVal value As Global.WakeOnLanEX.Controls.GradientPanel.ImageAlignmentFlag)
                Me._imageAlignment = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property ImageOffsetX() As Integer
            Get
                Return Me._imageOffsetX
            End Get
            Set(ByVal value As Integer)
                Me._imageOffsetX = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property ImageOffsetY() As Integer
            Get
                Return Me._imageOffsetY
            End Get
            Set(ByVal value As Integer)
                Me._imageOffsetY = value
            End Set
        End Property
        ''' <summary>
        ''' XmlIgnore keeps the Color itself out of the XML. Serialization goes through
        ''' XmlStartColour, and both properties read and write the same _startColour field, so
        ''' setting either one changes the other.
        ''' </summary>
        <Browsable(True), Category(""), Description(""), XmlIgnore()> _
        Public Property StartColour() As Color
            Get
                Return Me._startColour
            End Get
            Set(ByVal value As Color)
                Me._startColour = value
            End Set
        End Property
        ''' <summary>
        ''' ToHtml writes a system or known colour by name and any other colour as hex. For example,
        ''' Color.FromArgb(255, 128, 0) becomes "#FF8000", which FromHtml parses back. The alpha
        ''' channel is not part of this text, so the colour is read back opaque. Malformed text
        ''' makes FromHtml throw while the theme is being deserialized.
        ''' </summary>
        <Browsable(False), XmlAttribute("StartColour")> _
        Public Property XmlStartColour() As String
            Get
                Return ColorTranslator.ToHtml(Me._startColour)
            End Get
            Set(ByVal value As String)
                Me._startColour = ColorTranslator.FromHtml(value)
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlIgnore()> _
        Public Property CentreColour() As Color
            Get
                Return Me._centreColour
            End Get
            Set(ByVal value As Color)
                Me._centreColour = value
            End Set
        End Property
        ''' <summary>
        ''' This is the XML form of CentreColour and uses the same ColorTranslator round trip as
        ''' XmlStartColour.
        ''' </summary>
        <Browsable(False), XmlAttribute("CentreColour")> _
        Public Property XmlCentreColour() As String
            Get
                Return ColorTranslator.ToHtml(Me._centreColour)
            End Get
            Set(ByVal value As String)
                Me._centreColour = ColorTranslator.FromHtml(value)
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlIgnore()> _
        Public Property EndColour() As Color
            Get
                Return Me._endColour
            End Get
            Set(ByVal value As Color)
                Me._endColour = value
            End Set
        End Property
        <Browsable(False), XmlAttribute("EndColour")> _
        Public Property XmlEndColour() As String
            Get
                Return ColorTranslator.ToHtml(Me._endColour)
            End Get
            Set(ByVal value As String)
                Me._endColour = ColorTranslator.FromHtml(value)
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property PanelStyle() As Global.WakeOnLanEX.Controls.GradientPanel.GradientStyle
            Get
                Return Me._panelStyle
            End Get
            Set(ByVal value As Global.WakeOnLanEX.Controls.GradientPanel.GradientStyle)
                Me._panelStyle = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlIgnore()> _
        Public Property TitleColour() As Color
            Get
                Return Me._titleColour
            End Get
            Set(ByVal value As Color)
                Me._titleColour = value
            End Set
        End Property
        ''' <summary>
        ''' This is the XML form of TitleColour, converted the same way as the other colour
        ''' attributes.
        ''' </summary>
        <Browsable(False), XmlAttribute("TitleColour")> _
        Public Property XmlTitleColour() As String
            Get
                Return ColorTranslator.ToHtml(Me._titleColour)
            End Get
            Set(ByVal value As String)
                Me._titleColour = ColorTranslator.FromHtml(value)
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property TitleOffsetX() As Integer
            Get
                Return Me._titleOffsetX
            End Get
            Set(ByVal value As Integer)
                Me._titleOffsetX = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property TitleOffsetY() As Integer
            Get
                Return Me._titleOffsetY
            End Get
            Set(ByVal value As Integer)
                Me._titleOffsetY = value
            End Set
        End Property
        ''' <summary>
        ''' Overloads adds this panel-specific version beside the base Apply. The base call runs
        ''' first, so any property it also sets on the control is overwritten by the values assigned
        ''' below.
        ''' </summary>
        Friend Overloads Sub Apply(ByVal panel As WakeOnLanEX.Controls.GradientPanel)
            MyBase.Apply(panel)
            ' The load is guarded by a length check, so File.LoadThemeImage is only called when a
            ' path was given.
            If Me._backgroundImage.Length > 0 Then
                panel.BackgroundImage = File.LoadThemeImage(Me._backgroundImage)
            End If
            panel.BackgroundImageLayout = Me._backgroundImageLayout
            panel.BorderStyle = Me._borderStyle
            panel.DisplayGradient = Me._displayGradient
            panel.GradientAngle = Me._gradientAngle
            panel.GradientDirection = Me._gradientDirection
            panel.HighlightAlpha = Me._highlightAlpha
            panel.HighlightBottom = Me._highlightBottom
            If Me._image.Length > 0 Then
                panel.Image = File.LoadThemeImage(Me._image)
            End If
            panel.ImageAlignment = Me._imageAlignment
            panel.ImageOffsetX = Me._imageOffsetX
            panel.ImageOffsetY = Me._imageOffsetY
            ' Theme names map onto the control's own names here: start to left, centre to middle,
            ' end to right.
            panel.LeftColor = Me._startColour
            panel.MiddleColor = Me._centreColour
            panel.RightColor = Me._endColour
            panel.PanelStyle = Me._panelStyle
            panel.TitleColor = Me._titleColour
        End Sub
    End Class
End Namespace
