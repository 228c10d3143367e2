Namespace AppFramework.Forms.Editors
''' <summary>
''' The theme editor window (App.ThemeEditorForm); nothing opens it yet.
''' </summary>
Public Class ThemeEditor : Inherits Form

    Public Sub New()
        Me.Text = "Theme Editor"
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

End Class
End Namespace
