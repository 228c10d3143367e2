Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Sides = FW.Forms.Common.Structures.Sides

Namespace Controls

    ''' <summary>
    ''' The gradient panel of the older windows (About, EditEntry, CustomActionEditor) and of the older
    ''' theme files, on the framework's GradientPanel: its Left/Middle/Right colours, Body, X/Y offsets and
    ''' top/bottom edge lines map onto the framework's; the Vista style adds the middle colour and the gloss
    ''' to the plain two-colour Normal style.
    ''' </summary>
    Public Class GradientPanel
        Inherits FW.Forms.Controls.GradientPanel

        ''' <summary>
        ''' Vista forwards the stored middle colour and highlight alpha to the framework panel,
        ''' while Normal sends it Color.Empty and 0 so only the two end colours are drawn.
        ''' </summary>
        Public Enum GradientStyle
            Normal
            Vista
        End Enum

        ''' <summary> Where the image is placed: None puts it at ImageOffsetX/Y. </summary>
        Public Enum ImageAlignmentFlag
            None
        End Enum

        ''' <summary>
        ''' These fields keep their values even while the style is Normal, so switching back to
        ''' Vista restores the earlier middle colour and gloss without setting them again.
        ''' </summary>
        Private _style As GradientStyle = GradientStyle.Normal
        Private _middleColor As Color = Color.Empty
        Private _highlightAlpha As Integer
        Private _gradientDirection As LinearGradientMode = LinearGradientMode.Horizontal

        ''' <summary> Drawn flat; kept for the designer and theme files. </summary>
        Public Property Text3D As Boolean
        Public Property TextRenderingHint As TextRenderingHint = TextRenderingHint.SystemDefault
        Public Property GradientAngle As Integer
        Public Property HorizontalAlignment As StringAlignment = StringAlignment.Near
        Public Property VerticalAlignment As StringAlignment = StringAlignment.Near
        Public Property ImageAlignment As ImageAlignmentFlag = ImageAlignmentFlag.None

        ''' <summary>
        ''' Shadows hides the framework's PanelStyle, so code holding a base-typed reference sees
        ''' the framework's value instead, which GradientDirection sets.
        ''' </summary>
        Public Shadows Property PanelStyle As GradientStyle
            Get
                Return _style
            End Get
            Set(value As GradientStyle)
                _style = value
                ApplyStyle()
            End Set
        End Property

        Public Shadows Property MiddleColor As Color
            Get
                Return _middleColor
            End Get
            Set(value As Color)
                ' The value is stored first, because ApplyStyle reads the field to decide what the
                ' framework gets.
                _middleColor = value
                ApplyStyle()
            End Set
        End Property

        Public Shadows Property HighlightAlpha As Integer
            Get
                Return _highlightAlpha
            End Get
            Set(value As Integer)
                ' With Normal, setting 80 stores 80 but the framework receives 0; a later switch
                ' to Vista forwards the stored 80.
                _highlightAlpha = value
                ApplyStyle()
            End Set
        End Property

        ''' <summary> Horizontal runs the gradient left to right; any other mode top to bottom. </summary>
        Public Property GradientDirection As LinearGradientMode
            Get
                Return _gradientDirection
            End Get
            Set(value As LinearGradientMode)
                _gradientDirection = value
                ' Only Horizontal maps to the framework's Normal flag; Vertical, ForwardDiagonal
                ' and BackwardDiagonal all map to Vertical.
                MyBase.PanelStyle = If(value = LinearGradientMode.Horizontal, GradientStyleFlag.Normal, GradientStyleFlag.Vertical)
            End Set
        End Property

        ''' <summary>
        ''' Body is another name for the framework's TextString, so both read and write the same
        ''' text.
        ''' </summary>
        Public Property Body As String
            Get
                Return TextString
            End Get
            Set(value As String)
                TextString = value
            End Set
        End Property

        Public Property LeftColor As Color
            Get
                Return StartColor
            End Get
            Set(value As Color)
                StartColor = value
            End Set
        End Property

        Public Property RightColor As Color
            Get
                Return EndColor
            End Get
            Set(value As Color)
                EndColor = value
            End Set
        End Property

        Public Property DisplayTopBorder As Boolean
            Get
                Return Borders.HasFlag(Sides.Top)
            End Get
            Set(value As Boolean)
                ' Or adds the Top flag and And Not removes it, leaving any other sides unchanged;
                ' with Top and Bottom set, turning Top off leaves only Bottom.
                Borders = If(value, Borders Or Sides.Top, Borders And Not Sides.Top)
            End Set
        End Property

        Public Property DisplayBottomBorder As Boolean
            Get
                Return Borders.HasFlag(Sides.Bottom)
            End Get
            Set(value As Boolean)
                Borders = If(value, Borders Or Sides.Bottom, Borders And Not Sides.Bottom)
            End Set
        End Property

        Public Property ImageOffsetX As Integer
            Get
                Return ImageOffset.X
            End Get
            Set(value As Integer)
                ' Point is a structure, so a new Point is built from the new X and the current Y;
                ' assigning to ImageOffset.X directly would not compile.
                ImageOffset = New Point(value, ImageOffset.Y)
            End Set
        End Property

        Public Property ImageOffsetY As Integer
            Get
                Return ImageOffset.Y
            End Get
            Set(value As Integer)
                ImageOffset = New Point(ImageOffset.X, value)
            End Set
        End Property

        Public Property TitleBodyOffsetX As Integer
            Get
                Return TitleBodyOffset.X
            End Get
            Set(value As Integer)
                TitleBodyOffset = New Point(value, TitleBodyOffset.Y)
            End Set
        End Property

        Public Property TitleBodyOffsetY As Integer
            Get
                Return TitleBodyOffset.Y
            End Get
            Set(value As Integer)
                TitleBodyOffset = New Point(TitleBodyOffset.X, value)
            End Set
        End Property

        ''' <summary>
        ''' Called after each of the three style setters, and it derives both framework values again
        ''' each time, so the order in which those properties are set does not matter.
        ''' </summary>
        Private Sub ApplyStyle()
            Dim vista = (_style = GradientStyle.Vista)
            MyBase.MiddleColor = If(vista, _middleColor, Color.Empty)
            MyBase.HighlightAlpha = If(vista, _highlightAlpha, 0)
        End Sub

        Public Sub New()
            ' Set through the property rather than the field, so the framework's PanelStyle also
            ' receives the Normal flag even though the field already starts as Horizontal.
            GradientDirection = LinearGradientMode.Horizontal
        End Sub

    End Class

End Namespace
