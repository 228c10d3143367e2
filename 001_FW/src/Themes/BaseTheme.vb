Namespace Themes

    ''' <summary>
    ''' Colour a themed control takes from the active theme. Normal and the nullcolor values leave the
    ''' control's own colour; the plain colour names stand for that colour.
    ''' </summary>
    Public Enum AccentedColor
        Normal = 0
        Accent = 1
        Accent2 = 2
        AccentDark = 3
        AccentLight = 4
        AccentDark_Dark2 = 5
        Color4 = 6
        Fine = 7
        Clear = 8
        Transparent = 9
        White = 10
        Gray = 11
        Red = 12
        Orange = 13
        Yellow = 14
        Green = 15
        Teal = 16
        SteelBlue = 17
        Blue = 18
        Magenta = 19
        Tomato = 20
        nullcolor_2 = 102
        nullcolor_3 = 103
        nullcolor_4 = 104
        nullcolor_9 = 109
        nullcolor_12 = 112
        nullcolor_13 = 113
    End Enum

    ''' <summary>
    ''' A set of colours built round one accent colour, and the tool strip renderers drawn in them.
    ''' </summary>
    Public Class BaseTheme

        ''' <summary>
        ''' Held as weak references so a strip the theme has drawn can still be collected;
        ''' UpdateRenderers prunes entries whose strip is gone or disposed.
        ''' </summary>
        Private ReadOnly applied As New List(Of WeakReference)
        ''' <summary>
        ''' Declared WithEvents so Tick reaches animationTimer_Tick; a non-Nothing timer is what
        ''' IsAnimating reports as a running animation.
        ''' </summary>
        Private WithEvents animationTimer As System.Windows.Forms.Timer
        Private animationFrom, animationTo As Color
        Private animationStep, animationSteps As Integer

        Public Sub New()
            Colors = New BaseColors(Me)
            ' Colors is set first, so it already exists when the renderer is built with Me;
            ' rounded edges start off, and UpdateRenderers carries that setting on from then on.
            Renderers = New BaseRenderers(Me, New Global.FW.Themes.Renderers.MetroToolStripRender(Me, False))
        End Sub

        Public ReadOnly Property Colors As BaseColors

        Public Property Renderers As BaseRenderers

        ''' <summary>Draws the given tool strips with this theme's renderer, in the accent colours.</summary>
        Public Sub Apply(ParamArray items() As ToolStrip)
            If items Is Nothing Then Return
            For Each strip In items
                If strip Is Nothing Then Continue For
                strip.Renderer = Renderers.ToolStripRenderer
                ' The target check keeps one entry per strip, so applying the same strip again
                ' only reassigns its renderer.
                If Not applied.Any(Function(w) w.Target Is strip) Then applied.Add(New WeakReference(strip))
            Next
        End Sub

        ''' <summary>Rebuilds the renderers from the current colours and gives them to the strips already applied.</summary>
        Public Sub UpdateRenderers()
            Dim old = TryCast(Renderers?.ToolStripRenderer, ToolStripProfessionalRenderer)
            ' The old renderer's RoundedEdges setting is kept; when it is not a
            ' ToolStripProfessionalRenderer, the new one gets False.
            Renderers = New BaseRenderers(Me, New Global.FW.Themes.Renderers.MetroToolStripRender(Me, old IsNot Nothing AndAlso old.RoundedEdges))
            ' A collected target makes the Nullable test Nothing, which falls back to True, so
            ' dead entries are removed along with disposed strips.
            applied.RemoveAll(Function(w) If(TryCast(w.Target, ToolStrip)?.IsDisposed, True))
            For Each w In applied.ToArray()
                Dim strip = TryCast(w.Target, ToolStrip)
                If strip IsNot Nothing Then strip.Renderer = Renderers.ToolStripRenderer
            Next
        End Sub

        ''' <summary>Moves the accent to color in the given number of timer steps, renewing the renderers at each.</summary>
        Public Sub AnimateToAccent(color As Color, steps As Integer)
            ' Any running animation is first completed at its own target, so the new one starts
            ' from that accent rather than a half-blended colour.
            FinishAnimation()
            ' A steps value of 0 or 1, or a target with the same ARGB as the current accent, is
            ' applied at once without a timer.
            If steps <= 1 OrElse color.ToArgb() = Colors.Accent.ToArgb() Then
                Colors.Accent = color
                UpdateRenderers()
                Return
            End If
            animationFrom = Colors.Accent
            animationTo = color
            animationStep = 0
            animationSteps = steps
            ' A Windows Forms timer ticks on the UI thread through the message loop; at 15 ms, 10
            ' steps take about 150 ms or more.
            animationTimer = New System.Windows.Forms.Timer() With {.Interval = 15}
            animationTimer.Start()
        End Sub

        Public ReadOnly Property IsAnimating As Boolean
            Get
                Return animationTimer IsNot Nothing
            End Get
        End Property

        ''' <summary>Ends a running animation at its target accent.</summary>
        Public Sub FinishAnimation()
            If animationTimer Is Nothing Then Return
            animationTimer.Dispose()
            ' The timer is cleared before Accent is set, so IsAnimating is already False when the
            ' setter notifies subscribers.
            animationTimer = Nothing
            Colors.Accent = animationTo
            UpdateRenderers()
        End Sub

        Private Sub animationTimer_Tick(sender As Object, e As EventArgs) Handles animationTimer.Tick
            animationStep += 1
            If animationStep >= animationSteps Then
                FinishAnimation()
            Else
                ' With black to white in 4 steps, step 1 gives amount 0.25 and R = 0 + 255 × 0.25
                ' = 63.75, which becomes 64. Step 4 goes through FinishAnimation, so the exact
                ' target is always reached.
                Colors.Accent = Blend(animationFrom, animationTo, animationStep / animationSteps)
                UpdateRenderers()
            End If
        End Sub

        ''' <summary>The colour an AccentedColor stands for; Color.Empty where the control keeps its own.</summary>
        Friend Function Resolve(value As AccentedColor) As Color
            Select Case value
                Case AccentedColor.Accent : Return Colors.Accent
                ' Accent2 gives the same colour as AccentLight.
                Case AccentedColor.Accent2 : Return Colors.AccentLight
                Case AccentedColor.AccentDark : Return Colors.AccentDark
                Case AccentedColor.AccentLight : Return Colors.AccentLight
                Case AccentedColor.AccentDark_Dark2 : Return Colors.AccentDarkDark
                Case AccentedColor.Color4 : Return Colors.AccentLightest
                Case AccentedColor.Fine : Return Colors.AccentGreyText
                Case AccentedColor.Clear, AccentedColor.Transparent : Return Color.Transparent
                ' This range needs White to Tomato to stay contiguous (10 to 20), with each name a
                ' known colour name, since the enum name is passed to Color.FromName. The
                ' nullcolor values sit above 100, outside the range, and fall to Case Else.
                Case AccentedColor.White To AccentedColor.Tomato : Return Color.FromName(value.ToString())
                Case Else : Return Color.Empty
            End Select
        End Function

        ''' <summary>a moved toward b by amount (0 to 1).</summary>
        Friend Shared Function Blend(a As Color, b As Color, amount As Double) As Color
            amount = Math.Max(0, Math.Min(1, amount))
            ' The b channel is converted to Integer first, so the difference can be negative; a.R
            ' = 200, b.R = 0, amount 0.25 gives 200 − 50 = 150.
            Return Color.FromArgb(CInt(a.A + (CInt(b.A) - a.A) * amount), CInt(a.R + (CInt(b.R) - a.R) * amount),
                                  CInt(a.G + (CInt(b.G) - a.G) * amount), CInt(a.B + (CInt(b.B) - a.B) * amount))
        End Function

        ''' <summary>The theme's colours; all but Accent are worked out from it.</summary>
        Public Class BaseColors

            Private ReadOnly theme As BaseTheme
            Private _accent As Color = Color.Empty

            Friend Sub New(theme As BaseTheme)
                Me.theme = theme
            End Sub

            ''' <summary>The accent colour; Color.Empty goes back to AccentSystem. A change is told to MetroBackend's subscribers.</summary>
            Public Property Accent As Color
                Get
                    ' While no accent is set, every derived colour follows the system highlight
                    ' colour.
                    Return If(_accent.IsEmpty, AccentSystem, _accent)
                End Get
                Set(value As Color)
                    ' The comparison is with the stored value, not the getter; Color equality also
                    ' compares names, so a named colour and an ARGB colour with the same value
                    ' count as a change.
                    If value = _accent Then Return
                    _accent = value
                    ' Only the active theme notifies subscribers, and this happens on every
                    ' animation step; other themes change silently.
                    If theme Is MetroBackend.ActiveTheme Then MetroBackend.NotifySubscriptions()
                End Set
            End Property

            Public ReadOnly Property AccentSystem As Color
                Get
                    Return SystemColors.Highlight
                End Get
            End Property

            ''' <summary>
            ''' Derived colours are computed on every read and not cached, so they follow Accent at
            ''' once; Accent (0,120,215) gives (0,90,161) here.
            ''' </summary>
            Public ReadOnly Property AccentDark As Color
                Get
                    Return Blend(Accent, Color.Black, 0.25)
                End Get
            End Property

            Public ReadOnly Property AccentDarkDark As Color
                Get
                    Return Blend(Accent, Color.Black, 0.5)
                End Get
            End Property

            Public ReadOnly Property AccentLight As Color
                Get
                    Return Blend(Accent, Color.White, 0.3)
                End Get
            End Property

            Public ReadOnly Property AccentLightLight As Color
                Get
                    Return Blend(Accent, Color.White, 0.6)
                End Get
            End Property

            Public ReadOnly Property AccentLightest As Color
                Get
                    Return Blend(Accent, Color.White, 0.85)
                End Get
            End Property

            Public ReadOnly Property AccentGreyText As Color
                Get
                    ' The arguments are reversed compared with the other blends: it starts at Gray
                    ' and moves 20% toward the accent.
                    Return Blend(Color.Gray, Accent, 0.2)
                End Get
            End Property

            ''' <summary>
            ''' The Control colours come straight from the system and do not follow the accent.
            ''' </summary>
            Public ReadOnly Property Control As Color
                Get
                    Return SystemColors.Control
                End Get
            End Property

            Public ReadOnly Property ControlDark As Color
                Get
                    Return SystemColors.ControlDark
                End Get
            End Property

            Public ReadOnly Property ControlLightLight As Color
                Get
                    Return SystemColors.ControlLightLight
                End Get
            End Property

        End Class

        ''' <summary>The renderers a theme hands out.</summary>
        Public Class BaseRenderers

            ''' <summary>
            ''' Both values are fixed once built; UpdateRenderers replaces the whole BaseRenderers
            ''' instead of changing it.
            ''' </summary>
            Public Sub New(theme As BaseTheme, toolStripRenderer As ToolStripRenderer)
                Me.Theme = theme
                Me.ToolStripRenderer = toolStripRenderer
            End Sub

            Public ReadOnly Property Theme As BaseTheme

            Public ReadOnly Property ToolStripRenderer As ToolStripRenderer

        End Class

    End Class

End Namespace
