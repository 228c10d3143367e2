Namespace Themes.Renderers

    ''' <summary>
    ''' Professional tool strip renderer whose highlights, checks and menu borders are drawn in the
    ''' theme's accent colours as they were when it was built.
    ''' </summary>
    Public Class MetroToolStripRender
        Inherits ToolStripProfessionalRenderer

        ''' <summary>
        ''' Builds a colour table from the theme's accent shades and hands it to the professional
        ''' renderer base, which reads the overridden table properties whenever it paints menus,
        ''' tool strip buttons and check marks. The table copies each Color value into its own
        ''' fields when constructed. Later changes to the theme's colours therefore do not reach an
        ''' existing renderer, and a new renderer must be created to pick them up. Any table
        ''' property not overridden here keeps the base class value.
        ''' </summary>
        Public Sub New(theme As BaseTheme, roundedEdges As Boolean)
            ' MyBase.New has to be the first statement, so the table is built inline from
            ' theme.Colors; a Nothing theme therefore fails here, before Theme is assigned.
            MyBase.New(New MetroColorTable(theme.Colors))
            Me.Theme = theme
            ' RoundedEdges is the base renderer's own switch for rounding tool strip corners; it
            ' is set after the base constructor has run.
            Me.RoundedEdges = roundedEdges
        End Sub

        ''' <summary>
        ''' This keeps the theme object passed in, but painting reads the table's copied colours,
        ''' not this property.
        ''' </summary>
        Public ReadOnly Property Theme As BaseTheme

        ''' <summary>
        ''' Maps four accent shades onto the professional colour slots: accent and light for
        ''' borders, lightest for hover fills, lightLight for pressed and checked fills.
        ''' </summary>
        Private Class MetroColorTable
            Inherits ProfessionalColorTable

            Private ReadOnly accent, light, lightLight, lightest As Color

            Public Sub New(colors As BaseTheme.BaseColors)
                accent = colors.Accent
                light = colors.AccentLight
                lightLight = colors.AccentLightLight
                lightest = colors.AccentLightest
                ' With system colours off, the inherited properties that are not overridden follow
                ' the visual-style palette instead of SystemColors.
                UseSystemColors = False
            End Sub

            ''' <summary>
            ''' Outer menu borders and pressed button borders use the full accent. Item and hover
            ''' borders use the light shade.
            ''' </summary>
            Public Overrides ReadOnly Property MenuBorder As Color
                Get
                    Return accent
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemBorder As Color
                Get
                    Return light
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedBorder As Color
                Get
                    Return light
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedHighlightBorder As Color
                Get
                    Return light
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedBorder As Color
                Get
                    Return accent
                End Get
            End Property
            ''' <summary>
            ''' Begin and end (and middle for buttons) return the same shade, so the hover gradient
            ''' paints as one flat fill.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemSelected As Color
                Get
                    Return lightest
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientBegin As Color
                Get
                    Return lightest
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemSelectedGradientEnd As Color
                Get
                    Return lightest
                End Get
            End Property
            ''' <summary>
            ''' Pressed menu items and pressed buttons share lightLight, so both react to a press
            ''' with the same fill.
            ''' </summary>
            Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
                Get
                    Return lightLight
                End Get
            End Property
            Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
                Get
                    Return lightLight
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedHighlight As Color
                Get
                    Return lightest
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientBegin As Color
                Get
                    Return lightest
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientMiddle As Color
                Get
                    Return lightest
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonSelectedGradientEnd As Color
                Get
                    Return lightest
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientBegin As Color
                Get
                    Return lightLight
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientMiddle As Color
                Get
                    Return lightLight
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonPressedGradientEnd As Color
                Get
                    Return lightLight
                End Get
            End Property
            ''' <summary>
            ''' Checked buttons use the pressed shade, so a checked button looks the same as one
            ''' being held down.
            ''' </summary>
            Public Overrides ReadOnly Property ButtonCheckedGradientBegin As Color
                Get
                    Return lightLight
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonCheckedGradientMiddle As Color
                Get
                    Return lightLight
                End Get
            End Property
            Public Overrides ReadOnly Property ButtonCheckedGradientEnd As Color
                Get
                    Return lightLight
                End Get
            End Property
            ''' <summary>
            ''' The check mark's background is lightLight at rest and switches to light when the
            ''' item is hovered or pressed.
            ''' </summary>
            Public Overrides ReadOnly Property CheckBackground As Color
                Get
                    Return lightLight
                End Get
            End Property
            Public Overrides ReadOnly Property CheckSelectedBackground As Color
                Get
                    Return light
                End Get
            End Property
            Public Overrides ReadOnly Property CheckPressedBackground As Color
                Get
                    Return light
                End Get
            End Property

        End Class

    End Class

End Namespace
