' Theme values for a Windows Forms ListView are kept here and serialized as XML attributes, with
' colours carried through hex-or-name string companions. After the base Control settings run,
' Apply copies them onto a real ListView. Font and background image are applied only when they are
' named in the theme. Every other value is always assigned, so the field defaults below take
' effect whenever the theme leaves an attribute out. A second small class holds a background image
' file name together with a tiled flag.
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.Drawing
Imports System.ComponentModel
Imports WakeOnLanEX.Helpers

Namespace Types.Theming.Types

    <Serializable()> _
    Public Class ListView
        Inherits Theming.Types.Control
        ''' <summary>
        ''' A font is only built when this name is non-empty. Without a name, FontSize and FontStyle
        ''' are ignored, and the ListView keeps its current font.
        ''' </summary>
        Private _fontName As String = ""
        Private _fontSize As Single = 8.25
        Private _fontStyle As FontStyle = FontStyle.Regular
        Private _backgroundImage As String = ""
        ''' <summary>
        ''' With no initializer this starts as False, so a theme that omits the attribute turns
        ''' tiling off when Apply runs.
        ''' </summary>
        Private _backgroundImageTiled As Boolean
        Private _BorderStyle As BorderStyle = System.Windows.Forms.BorderStyle.None
        Private _backColour As Color = SystemColors.Window
        Private _ForeColour As Color = SystemColors.WindowText
        Private _Alignment As System.Windows.Forms.ListViewAlignment = System.Windows.Forms.ListViewAlignment.Top
        Private _Gridlines As Boolean = True
        Private _FullRowSelect As Boolean = True
        Private _LabelWrap As Boolean = True
        Private _ViewMode As View = View.Details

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
        Public Property BackgroundImage() As String
            Get
                Return Me._backgroundImage
            End Get
            Set(ByVal value As String)
                Me._backgroundImage = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property BackgroundImageTiled() As Boolean
            Get
                Return Me._backgroundImageTiled
            End Get
            Set(ByVal value As Boolean)
                Me._backgroundImageTiled = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property BorderStyle() As BorderStyle
            Get
                Return Me._BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                Me._BorderStyle = value
            End Set
        End Property
        ''' <summary>
        ''' BackColour is excluded from XML and saved through XmlBackColour instead. Both properties
        ''' share _backColour.
        ''' </summary>
        <Browsable(True), Category(""), Description(""), XmlIgnore()> _
        Public Property BackColour() As Color
            Get
                Return Me._backColour
            End Get
            Set(ByVal value As Color)
                Me._backColour = value
            End Set
        End Property
        ''' <summary>
        ''' ColorTranslator turns the colour into a name or "#RRGGBB" text and parses it back. An
        ''' unparseable attribute value throws during deserialization.
        ''' </summary>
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
        Public Property Alignment() As System.Windows.Forms.ListViewAlignment
            Get
                Return Me._Alignment
            End Get
            Set(ByVal value As System.Windows.Forms.ListViewAlignment)
                Me._Alignment = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Gridlines() As Boolean
            Get
                Return Me._Gridlines
            End Get
            Set(ByVal value As Boolean)
                Me._Gridlines = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property FullRowSelect() As Boolean
            Get
                Return Me._FullRowSelect
            End Get
            Set(ByVal value As Boolean)
                Me._FullRowSelect = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property LabelWrap() As Boolean
            Get
                Return Me._LabelWrap
            End Get
            Set(ByVal value As Boolean)
                Me._LabelWrap = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property ViewMode() As System.Windows.Forms.View
            Get
                Return Me._ViewMode
            End Get
            Set(ByVal value As System.Windows.Forms.View)
                Me._ViewMode = value
            End Set
        End Property
        ''' <summary>
        ''' The base Apply runs before the ListView-specific assignments. This applies the shared
        ''' settings first, and lets these lines override any property the base also touches.
        ''' </summary>
        Friend Overloads Sub Apply(ByVal listView As System.Windows.Forms.ListView)
            MyBase.Apply(listView)
            ' Name, size and style are combined into one new Font only when a name was given. For
            ' example, "Tahoma", 9 and Bold give a 9-point bold Tahoma.
            If Me._fontName.Length > 0 Then
                listView.Font = New Font(Me._fontName, Me._fontSize, Me._fontStyle)
            End If
            ' The image is loaded only for a non-empty path. BackgroundImageTiled on the next line
            ' is assigned whether or not an image was loaded.
            If Me._backgroundImage.Length > 0 Then
                listView.BackgroundImage = File.LoadThemeImage(Me._backgroundImage)
            End If
            listView.BackgroundImageTiled = Me._backgroundImageTiled
            listView.BorderStyle = Me._BorderStyle
            listView.BackColor = Me._backColour
            listView.ForeColor = Me._ForeColour
            listView.Alignment = Me._Alignment
            listView.GridLines = Me._Gridlines
            listView.FullRowSelect = Me._FullRowSelect
            listView.LabelEdit = Me._LabelWrap
            listView.LabelWrap = Me._LabelWrap
            listView.View = Me._ViewMode
        End Sub
    End Class

    ''' <summary>
    ''' A background image file name is paired with a tiled flag, and both are stored as XML
    ''' attributes. The file name defaults to empty and the flag to False.
    ''' </summary>
    <Serializable()> _
    Public Class ListViewBackgroundImage
        Private _fileName As String = ""
        Private _tiled As Boolean

        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Filename() As String
            Get
                Return Me._fileName
            End Get
            Set(ByVal value As String)
                Me._fileName = value
            End Set
        End Property
        <Browsable(True), Category(""), Description(""), XmlAttribute()> _
        Public Property Tiled() As Boolean
            Get
                Return Me._tiled
            End Get
            Set(ByVal value As Boolean)
                Me._tiled = value
            End Set
        End Property
    End Class
End Namespace
