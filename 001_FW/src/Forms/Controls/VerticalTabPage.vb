Imports FW.Forms.Common.Structures
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Forms.Controls
<System.ComponentModel.ToolboxItem(False), _
System.ComponentModel.Designer(GetType(VerticalTabPageDesigner)), _
XmlType("VellaZa.Framework.Forms.Controls.VerticalTabPage") _
> _
Partial Public Class VerticalTabPage
    Inherits UserControl

    ''' <summary>
    ''' Overriding Text makes each change of the tab caption reach the parent tab control, so the
    ''' tab button can be re-sized to fit the new string.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), _
    Description("The text to display within the tab button."), _
    Category("Appearance"), _
    Browsable(True), _
    DefaultValue("")>
    Public Overrides Property Text As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = value
            ' TryCast gives Nothing when the page has no parent or sits in another container, and
            ' then the value is only stored.
            Dim tabControl As VerticalTabControl = TryCast(Me.Parent, VerticalTabControl)
            If tabControl IsNot Nothing Then
                ' MeasureTabs is called after the new value is stored, so the parent measures with
                ' the current text.
                tabControl.MeasureTabs()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Starting at "" matches DefaultValue(""), so the designer does not serialize a description
    ''' that was never changed.
    ''' </summary>
    Private _textDescription As String = ""

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), _
    Description("The text to display within the tab button, under the Text."), _
    Category("Appearance"), _
    Browsable(True), _
    DefaultValue("")>
    Public Property TextDescription As String
        Get
            Return _textDescription
        End Get
        Set(value As String)
            ' Like Text, a change here also reaches the parent's MeasureTabs, so the description
            ' takes part in sizing the tab.
            _textDescription = value
            Dim tabControl As VerticalTabControl = TryCast(Me.Parent, VerticalTabControl)
            If tabControl IsNot Nothing Then
                tabControl.MeasureTabs()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The assigned image is held by reference. The setter disposes only the derived faded copy,
    ''' never this image.
    ''' </summary>
    Private _image As Image
    <Category("Appearance"), _
        Description(""), _
        Browsable(True), _
        DefaultValue(GetType(Image), Nothing) _
        > _
    Public Property Image As Image
        Get
            Return _image
        End Get
        Set
            ' Size and faded copy are cached before the parent remeasures, since painting reads
            ' _imageWidth, _imageHeight and _imageCold. Nothing resets the sizes to 0 and the copy
            ' to Nothing.
            _image = Value
            _imageWidth = If(_image IsNot Nothing, _image.Width, 0)
            _imageHeight = If(_image IsNot Nothing, _image.Height, 0)
            ' Inactive tabs use this copy at half opacity with saturation 0.
            If _imageCold IsNot Nothing Then _imageCold.Dispose()
            ' The old faded copy is disposed first, so assigning the same image again still
            ' rebuilds it instead of leaking the previous one.
            _imageCold = If(_image IsNot Nothing, Utility.Image.SetOpacitySaturationBrightness(_image, 0.5F, 0F, 1F), Nothing)
            Dim tabControl As VerticalTabControl = TryCast(Me.Parent, VerticalTabControl)
            If tabControl IsNot Nothing Then
                tabControl.MeasureTabs()
            End If
        End Set
    End Property


    ''' <summary>
    ''' These three fields are Protected Friend, so other code in the assembly can read the cached
    ''' size and faded copy without going through Image.
    ''' </summary>
    Protected Friend _imageWidth As Integer

    Protected Friend _imageHeight As Integer

    Protected Friend _imageCold As Image


    ''' <summary>
    ''' This is the source watermark image. Drawing never uses it directly, only the copy built from
    ''' it by ProcessWatermarkImage.
    ''' </summary>
    Private _watermarkImage As Image

    <Category("Appearance"), _
        Description(""), _
        Browsable(True), _
        DefaultValue(GetType(Image), Nothing) _
        > _
    Public Property WatermarkImage As Image
        Get
            Return _watermarkImage
        End Get
        Set
            ' Image, opacity, brightness and saturation rebuild the processed copy. Alignment and
            ' offset only move it, so they just repaint.
            _watermarkImage = Value
            Call ProcessWatermarkImage()
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' This copy is owned by the page and replaced on each rebuild. It is Nothing when there is no
    ''' source, which turns off watermark drawing.
    ''' </summary>
    Private _watermarkImageProcessed As Image

    Private _watermarkImageProcessedWidth As Integer

    Private _watermarkImageProcessedHeight As Integer

    ''' <summary>
    ''' BottomRight here matches the DefaultValue string, so the default is not written by the
    ''' designer.
    ''' </summary>
    Private _watermarkImageAlignment As ContentAlignment = ContentAlignment.BottomRight

    <Category("Appearance"), _
        Description(""), _
        Browsable(True), _
        DefaultValue(GetType(ContentAlignment), "BottomRight") _
        > _
    Public Property WatermarkImageAlignment As ContentAlignment
        Get
            Return _watermarkImageAlignment
        End Get
        Set
            _watermarkImageAlignment = Value
            Me.Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' Opacity, brightness and saturation are stored without range checks and go as they are to
    ''' SetOpacitySaturationBrightness. Each starts at 1F.
    ''' </summary>
    Private _watermarkImageOpacity As Single = 1F

    <Category("Appearance"), _
        Description(""), _
        Browsable(True), _
        DefaultValue(1F) _
        > _
    Public Property WatermarkImageOpacity As Single
        Get
            Return _watermarkImageOpacity
        End Get
        Set
            _watermarkImageOpacity = Value
            Call ProcessWatermarkImage()
            Me.Invalidate()
        End Set
    End Property

    Private _watermarkImageBrightness As Single = 1F

    <Category("Appearance"), _
        Description(""), _
        Browsable(True), _
        DefaultValue(1F) _
        > _
    Public Property WatermarkImageBrightness As Single
        Get
            Return _watermarkImageBrightness
        End Get
        Set
            _watermarkImageBrightness = Value
            Call ProcessWatermarkImage()
            Me.Invalidate()
        End Set
    End Property

    Private _watermarkImageSaturation As Single = 1F

    <Category("Appearance"), _
        Description(""), _
        Browsable(True), _
        DefaultValue(1F) _
        > _
    Public Property WatermarkImageSaturation As Single
        Get
            Return _watermarkImageSaturation
        End Get
        Set
            _watermarkImageSaturation = Value
            Call ProcessWatermarkImage()
            Me.Invalidate()
        End Set
    End Property


    ''' <summary>
    ''' Point.Empty is (0,0), matching the "0,0" DefaultValue.
    ''' </summary>
    Private _watermarkImageOffset As Point = Point.Empty

    <Category("Appearance"), _
        Description(""), _
        Browsable(True), _
        DefaultValue(GetType(Point), "0,0") _
        > _
    Public Property WatermarkImageOffset As Point
        Get
            Return _watermarkImageOffset
        End Get
        Set
            _watermarkImageOffset = Value
            Me.Invalidate()
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
        ' Text is set while the page has no parent yet, so the setter skips MeasureTabs here.
        Me.Text = "TabPage"
        ' With this style off, a BackColor with alpha below 255 is refused, so the page keeps an
        ' opaque background behind the watermark.
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, False)
    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        ' The watermark is drawn as background, so child controls paint over it.
        MyBase.OnPaintBackground(e)
        If _watermarkImageProcessed IsNot Nothing Then
            Dim x As Integer = 0
            Dim y As Integer = 0
            ' The horizontal and vertical positions are chosen separately from the same alignment
            ' value. Case Else covers the three Right values (and the Bottom values below).
            Select Case _watermarkImageAlignment
                ' The offset moves the image inward from the aligned edge. Example: BottomRight,
                ' page 300x200, image 64x64, offset (10,5) gives x 226, y 131.
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    x = _watermarkImageOffset.X
                Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                    ' For a centred image, integer division truncates. Example: width 301, image
                    ' 64, offset 10 gives (237 \ 2) + 10 = 118 + 10 = 128. A positive offset moves
                    ' the image right here, but left in the Right case.
                    x = (Me.Width - _watermarkImageProcessedWidth) \ 2 + _watermarkImageOffset.X
                Case Else
                    ' If the image is wider than the page, x goes negative and the image is
                    ' clipped. Example: width 50, image 64, offset 0 gives x = -14.
                    x = Me.Width - _watermarkImageProcessedWidth - _watermarkImageOffset.X
            End Select
            Select Case _watermarkImageAlignment
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    y = _watermarkImageOffset.Y
                Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                    ' Middle works like Center on the vertical axis. Example: height 200, image
                    ' 64, offset 5 gives 68 + 5 = 73.
                    y = (Me.Height - _watermarkImageProcessedHeight) \ 2 + _watermarkImageOffset.Y
                Case Else
                    y = Me.Height - _watermarkImageProcessedHeight - _watermarkImageOffset.Y
            End Select
            ' The width and height are passed explicitly, so the copy is drawn at the source size
            ' cached by ProcessWatermarkImage, not at whatever size the copy reports.
            e.Graphics.DrawImage(_watermarkImageProcessed, x, y, _watermarkImageProcessedWidth, _watermarkImageProcessedHeight)
        End If
    End Sub

    ''' <summary>
    ''' This picks the focusable direct child with the lowest TabIndex and gives it focus.
    ''' </summary>
    Public Sub SelectFirstControl()
        Dim controlToSelect As Control = Nothing

        For Each ctrl As Control In Me.Controls
            ' CanFocus is false for hidden or disabled controls, so those are passed over even
            ' when they have the lowest TabIndex.
            If ctrl.CanFocus Then
                ' Only direct children are checked. The strict comparison keeps the first one
                ' found when TabIndex values tie.
                If controlToSelect Is Nothing OrElse ctrl.TabIndex < controlToSelect.TabIndex Then
                    controlToSelect = ctrl
                End If
            End If
        Next

        If controlToSelect IsNot Nothing Then
            ' The result of Focus is not checked, so a refused focus leaves focus where it was.
            controlToSelect.Focus()
        Else
            ' With no focusable child, the page itself takes focus.
            Me.Focus()
        End If
    End Sub

    ''' <summary>
    ''' This is Friend, so only code in the assembly can reposition the page. It does nothing when
    ''' the parent is not a VerticalTabControl.
    ''' </summary>
    Friend Sub RepositionInParent()
        If Me.Parent IsNot Nothing AndAlso TypeOf Me.Parent Is VerticalTabControl Then
            Dim tabControl As VerticalTabControl = CType(Me.Parent, VerticalTabControl)
            If tabControl IsNot Nothing Then
                ' ClientRectangle always starts at (0,0), so its location is replaced with the
                ' panel's Location. That places the page over the panel in the panel's parent
                ' coordinates.
                Dim newPageBounds As Rectangle = tabControl.innerPanel.ClientRectangle
                newPageBounds.Location = tabControl.innerPanel.Location
                ' The page fills the inner panel's area with 1 px left free on each side. Example:
                ' a panel at (180,0) sized 400x300 gives a page at (181,1) sized 398x298.
                Me.SetBounds(newPageBounds.X + 1, newPageBounds.Y + 1, newPageBounds.Width - 2, newPageBounds.Height - 2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is called by the image, opacity, brightness and saturation setters, each time with the
    ''' current values of all four.
    ''' </summary>
    Private Sub ProcessWatermarkImage()
        ' The stored size is the source image's size, and the processed copy is drawn at that
        ' size.
        _watermarkImageProcessedWidth = If(_watermarkImage IsNot Nothing, _watermarkImage.Width, 0)
        _watermarkImageProcessedHeight = If(_watermarkImage IsNot Nothing, _watermarkImage.Height, 0)

        ' The old copy is disposed before the Nothing check, so clearing the source also frees the
        ' previous copy and sets the sizes to 0.
        If _watermarkImageProcessed IsNot Nothing Then _watermarkImageProcessed.Dispose()
        If _watermarkImage Is Nothing Then
            _watermarkImageProcessed = Nothing
            Return
        End If
        ' The argument order is opacity, saturation, brightness, which differs from the order of
        ' the properties in the class. Keep it when editing this call.
        _watermarkImageProcessed = Utility.Image.SetOpacitySaturationBrightness(_watermarkImage, _watermarkImageOpacity, _watermarkImageSaturation, _watermarkImageBrightness)
    End Sub

End Class
End Namespace
