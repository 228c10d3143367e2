Namespace AppFramework.Languages

    ''' <summary>
    ''' The application's translations, kept as files in Locations.Path.Languages.
    ''' </summary>
    Public Class Languages

        Private ReadOnly _parent As App

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

        ''' <summary> The language files found by <see cref="Setup"/>. </summary>
        Public ReadOnly Property Files As New List(Of String)

        ''' <summary> Lists the language files in the Languages folder (App.Initialize calls it when EnableLanguages is set). </summary>
        Public Sub Setup()
            Me.Files.Clear()
            Dim folder As String = Me._parent.Locations.Path.Languages
            If Not String.IsNullOrEmpty(folder) AndAlso Global.System.IO.Directory.Exists(folder) Then Me.Files.AddRange(Global.System.IO.Directory.GetFiles(folder))
        End Sub

    End Class

End Namespace
