Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types.Theming.Types

    ''' <summary>
    ''' Base of the themed controls: what every control takes from the theme file. A Layout element,
    ''' when the file has one, places and sizes the control; without it the control stays as designed.
    ''' </summary>
    <Serializable()>
    Public Class Control

        <Browsable(True), Category(""), Description("")>
        Public Property Layout As Layout

        Friend Sub Apply(ByVal control As System.Windows.Forms.Control)
            If Me.Layout Is Nothing Then Return
            control.Anchor = Me.Layout.Anchor
            control.Dock = Me.Layout.Dock
            control.Bounds = New Rectangle(Me.Layout.Left, Me.Layout.Top, Me.Layout.Width, Me.Layout.Height)
        End Sub

    End Class

End Namespace
