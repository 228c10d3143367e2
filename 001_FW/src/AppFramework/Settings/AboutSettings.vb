Namespace AppFramework.Settings

    ''' <summary>
    ''' What the About window shows.
    ''' </summary>
    Public Class AboutSettings

        ''' <summary> A link shown in the About window. </summary>
        Public Class Link
            Public Sub New(ByVal title As String, ByVal url As String, ByVal description As String)
                Me.Title = title
                Me.Url = url
                Me.Description = description
            End Sub
            Public ReadOnly Property Title As String
            Public ReadOnly Property Url As String
            Public ReadOnly Property Description As String
        End Class

        Public Property Title As String
        Public Property ReleaseDate As Date
        ''' <summary> Text scrolled in the About window. </summary>
        Public Property ScrollText As String

        ''' <summary> The links in the order they were added. </summary>
        Public ReadOnly Property Links As New List(Of Link)

        Public Sub AddLink(ByVal title As String, ByVal url As String, ByVal description As String)
            Me.Links.Add(New Link(title, url, description))
        End Sub

    End Class

End Namespace
