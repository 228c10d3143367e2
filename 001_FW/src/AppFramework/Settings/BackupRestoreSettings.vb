Namespace AppFramework.Settings

    ''' <summary>
    ''' The files and folders offered by the Backup/Restore window.
    ''' </summary>
    Public Class BackupRestoreSettings

        ''' <summary> The entries offered for backup. </summary>
        Public ReadOnly Property Locations As New List(Of Location)

        ''' <summary> One entry: a group of files or folders under a category. </summary>
        Public MustInherit Class Location
            Protected Sub New(ByVal category As String, ByVal icon As Image, ByVal name As String, ByVal description As String, ByVal paths() As String)
                Me.Category = category
                Me.Icon = icon
                Me.Name = name
                Me.Description = description
                Me.Paths = If(paths, New String() {})
            End Sub
            Public ReadOnly Property Category As String
            Public ReadOnly Property Icon As Image
            Public ReadOnly Property Name As String
            Public ReadOnly Property Description As String
            Public ReadOnly Property Paths As String()
        End Class

        ''' <summary> An entry of files. </summary>
        Public Class LocationFile : Inherits Location
            Public Sub New(ByVal category As String, ByVal icon As Image, ByVal name As String, ByVal description As String, ByVal path As String)
                MyBase.New(category, icon, name, description, New String() {path})
            End Sub
            Public Sub New(ByVal category As String, ByVal icon As Image, ByVal name As String, ByVal description As String, ByVal paths() As String)
                MyBase.New(category, icon, name, description, paths)
            End Sub
        End Class

        ''' <summary> An entry of folders. </summary>
        Public Class LocationPath : Inherits Location
            Public Sub New(ByVal category As String, ByVal icon As Image, ByVal name As String, ByVal description As String, ByVal paths() As String)
                MyBase.New(category, icon, name, description, paths)
            End Sub
        End Class

    End Class

End Namespace
