Imports Newtonsoft.Json
Imports System.Xml.Serialization

Namespace AppFramework.Settings

    ''' <summary>
    ''' Window metrics and other values the application keeps between runs (Locations.File.System).
    ''' </summary>
    Public Class SystemSettings : Inherits SettingsBase

        Public Sub New()
        End Sub

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

        ''' <summary> Loads the file, or returns Nothing when it is missing or unreadable. </summary>
        Public Shared Function Load(ByVal parent As App, ByVal path As String, ByVal serializer As App.SerializerFlag) As SystemSettings
            Dim result As SystemSettings = TryCast(SettingsSerializer.Load(GetType(SystemSettings), path, serializer), SystemSettings)
            If result IsNot Nothing Then result._parent = parent
            Return result
        End Function

        ''' <summary> When True, App.Exit restarts the application. Not saved. </summary>
        <XmlIgnore, JsonIgnore>
        Public Property RestartRequired As Boolean

        ''' <summary> Column widths and order of list views. </summary>
        Public Property Columns As New ColumnSettings

        ''' <summary> Splitter positions of split containers. </summary>
        Public Property SplitterContainers As New SplitterContainerSettings

        ''' <summary> Values stored by key. </summary>
        Public Property Properties As New PropertySettings

        ''' <summary> The key of a control: "FormName.ControlName". </summary>
        Friend Shared Function KeyOf(ByVal control As Control) As String
            Dim form As Form = control.FindForm()
            Return If(form Is Nothing, "", form.Name & ".") & control.Name
        End Function

#Region " Nested Types "

        ''' <summary> The column widths and display order of one list view. </summary>
        Public Class ColumnSetting
            Public Property Key As String
            Public Property Widths As New List(Of Integer)
            Public Property DisplayIndexes As New List(Of Integer)
        End Class

        ''' <summary> Stores and restores list-view columns. </summary>
        Public Class ColumnSettings
            Public Property Entries As New List(Of ColumnSetting)

            ''' <summary> Restores the stored widths and, if the column count is unchanged, the column order. </summary>
            Public Sub Apply(ByVal listView As ListView)
                Dim key As String = KeyOf(listView)
                Dim entry As ColumnSetting = Me.Entries.FirstOrDefault(Function(c) c.Key = key)
                If entry Is Nothing Then Return
                For i As Integer = 0 To Math.Min(entry.Widths.Count, listView.Columns.Count) - 1
                    listView.Columns(i).Width = entry.Widths(i)
                Next
                If entry.DisplayIndexes.Count <> listView.Columns.Count Then Return
                ' Placed position by position, so each move leaves the positions before it alone.
                For position As Integer = 0 To listView.Columns.Count - 1
                    Dim index As Integer = entry.DisplayIndexes.IndexOf(position)
                    If index >= 0 Then listView.Columns(index).DisplayIndex = position
                Next
            End Sub

            ''' <summary> Stores the current widths and order. </summary>
            Public Sub Update(ByVal listView As ListView)
                Dim key As String = KeyOf(listView)
                Dim columns As List(Of ColumnHeader) = listView.Columns.Cast(Of ColumnHeader).ToList()
                Me.Entries.RemoveAll(Function(c) c.Key = key)
                Me.Entries.Add(New ColumnSetting With {.Key = key,
                                                       .Widths = columns.Select(Function(c) c.Width).ToList(),
                                                       .DisplayIndexes = columns.Select(Function(c) c.DisplayIndex).ToList()})
            End Sub
        End Class

        ''' <summary> The splitter position of one split container. </summary>
        Public Class SplitterContainerSetting
            Public Property Key As String
            Public Property Distance As Integer
        End Class

        ''' <summary> Stores and restores split-container splitter positions. </summary>
        Public Class SplitterContainerSettings
            Public Property Entries As New List(Of SplitterContainerSetting)

            ''' <summary> Restores the stored splitter position if it still fits the container. </summary>
            Public Sub Apply(ByVal container As SplitContainer)
                Dim key As String = KeyOf(container)
                Dim entry As SplitterContainerSetting = Me.Entries.FirstOrDefault(Function(c) c.Key = key)
                If entry Is Nothing Then Return
                Try
                    container.SplitterDistance = entry.Distance
                Catch ex As ArgumentException
                    ' Out of range for the container's current size; keep its own position.
                End Try
            End Sub

            ''' <summary> Stores the current splitter position. </summary>
            Public Sub Update(ByVal container As SplitContainer)
                Dim key As String = KeyOf(container)
                Me.Entries.RemoveAll(Function(c) c.Key = key)
                Me.Entries.Add(New SplitterContainerSetting With {.Key = key, .Distance = container.SplitterDistance})
            End Sub
        End Class

        ''' <summary> A value stored by key, held as Json text. </summary>
        Public Class PropertySetting
            Public Property Key As String
            Public Property Value As String
        End Class

        ''' <summary> Values of any serialisable type stored by key. </summary>
        Public Class PropertySettings
            Public Property Entries As New List(Of PropertySetting)

            ''' <summary> Returns the value stored under <paramref name="key"/>, or Nothing (the default of T). </summary>
            Public Function Item(Of T)(ByVal key As String) As T
                Dim entry As PropertySetting = Me.Entries.FirstOrDefault(Function(p) p.Key = key)
                If entry Is Nothing Then Return Nothing
                Try
                    Return JsonConvert.DeserializeObject(Of T)(entry.Value)
                Catch ex As JsonException
                    Return Nothing
                End Try
            End Function

            ''' <summary> Stores <paramref name="value"/> under <paramref name="key"/>, replacing any earlier value. </summary>
            Public Sub Add(ByVal key As String, ByVal value As Object)
                Me.Entries.RemoveAll(Function(p) p.Key = key)
                Me.Entries.Add(New PropertySetting With {.Key = key, .Value = JsonConvert.SerializeObject(value)})
            End Sub
        End Class

#End Region

    End Class

End Namespace
