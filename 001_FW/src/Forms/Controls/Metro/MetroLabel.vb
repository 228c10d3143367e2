Imports System.ComponentModel
Imports FW.Themes

Namespace Forms.Controls.Metro

    ''' <summary>A control that takes colours from the active theme; MetroForm calls ApplyTheme when the theme changes.</summary>
    Friend Interface IThemed
        Sub ApplyTheme()
    End Interface

    ''' <summary>
    ''' Label whose fore colour follows the theme. Long text ends in an ellipsis unless
    ''' IgnoreTextFlags is set, which draws it as a plain label does.
    ''' </summary>
    Public Class MetroLabel
        Inherits Label
        Implements IThemed

        Private _themeColor As AccentedColor
        Private _forceAccentedForeColor As Boolean

        Public Sub New()
            AutoEllipsis = True
        End Sub

        <DefaultValue(GetType(AccentedColor), "Normal")>
        Public Property ThemeColor As AccentedColor
            Get
                Return _themeColor
            End Get
            Set(value As AccentedColor)
                _themeColor = value
                ApplyTheme()
            End Set
        End Property

        <DefaultValue(False)>
        Public Property IgnoreTextFlags As Boolean
            Get
                Return Not AutoEllipsis
            End Get
            Set(value As Boolean)
                AutoEllipsis = Not value
            End Set
        End Property

        ''' <summary>Draws the text in the accent colour whatever ThemeColor says.</summary>
        <DefaultValue(False)>
        Public Property ForceAccentedForeColor As Boolean
            Get
                Return _forceAccentedForeColor
            End Get
            Set(value As Boolean)
                _forceAccentedForeColor = value
                ApplyTheme()
            End Set
        End Property

        Friend Sub ApplyTheme() Implements IThemed.ApplyTheme
            Dim c = If(_forceAccentedForeColor, MetroBackend.ActiveTheme.Colors.Accent, MetroBackend.ActiveTheme.Resolve(_themeColor))
            If c.A > 0 Then ForeColor = c
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            ApplyTheme()
            MyBase.OnHandleCreated(e)
        End Sub

        ''' <summary>
        ''' Mono's label draws no line taller than itself (Windows draws it clipped), so a label that
        ''' the form's font scaling makes shorter than its font stays one line high.
        ''' </summary>
        Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
            MyBase.SetBoundsCore(x, y, width, Math.Max(height, Font.Height), specified)
        End Sub

    End Class

    ''' <summary>A heading label; like MetroLabel.</summary>
    Public Class MetroHeader
        Inherits MetroLabel
    End Class

    ''' <summary>Link label whose link colour follows the theme.</summary>
    Public Class MetroLinkLabel
        Inherits LinkLabel
        Implements IThemed

        Private _themeColor As AccentedColor

        <DefaultValue(GetType(AccentedColor), "Normal")>
        Public Property ThemeColor As AccentedColor
            Get
                Return _themeColor
            End Get
            Set(value As AccentedColor)
                _themeColor = value
                ApplyTheme()
            End Set
        End Property

        Friend Sub ApplyTheme() Implements IThemed.ApplyTheme
            Dim c = MetroBackend.ActiveTheme.Resolve(_themeColor)
            If c.A > 0 Then LinkColor = c
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            ApplyTheme()
            MyBase.OnHandleCreated(e)
        End Sub

    End Class

End Namespace
