' Stand-in for BrightIdeasSoftware's TreeListView, written from Twitter Delitter's calls (Forms/CustomFilter.vb):
' an ObjectListView whose rows are the given roots, each followed by its children (indented), all expanded.

Namespace BrightIdeasSoftware

    Public Delegate Function CanExpandGetterDelegate(model As Object) As Boolean
    Public Delegate Function ChildrenGetterDelegate(model As Object) As IEnumerable

    Public Class TreeListView
        Inherits ObjectListView

        Public Property CanExpandGetter As CanExpandGetterDelegate
        Public Property ChildrenGetter As ChildrenGetterDelegate
        ''' <summary>Checking a row checks (or unchecks) its children too.</summary>
        Public Property HierarchicalCheckboxes As Boolean

        ''' <summary>
        ''' Every root appears with all its descendants expanded; the real TreeListView starts roots
        ''' collapsed.
        ''' </summary>
        Protected Overrides Function GetRows(models As IList(Of Object)) As List(Of KeyValuePair(Of Object, Integer))
            Dim rows As New List(Of KeyValuePair(Of Object, Integer))
            For Each m In models
                AddRow(rows, m, 0)
            Next
            Return rows
        End Function

        Private Sub AddRow(rows As List(Of KeyValuePair(Of Object, Integer)), model As Object, level As Integer)
            rows.Add(New KeyValuePair(Of Object, Integer)(model, level))
            For Each child In GetChildren(model)
                AddRow(rows, child, level + 1)
            Next
        End Sub

        Private Function GetChildren(model As Object) As IEnumerable
            If CanExpandGetter IsNot Nothing AndAlso Not CanExpandGetter(model) Then Return New Object() {}
            Return If(ChildrenGetter?.Invoke(model), New Object() {})
        End Function

        ''' <summary>
        ''' Copies the check down to children only, never up to parents as the real one does.
        ''' </summary>
        Protected Overrides Sub OnItemChecked(e As ItemCheckedEventArgs)
            MyBase.OnItemChecked(e)
            If Not HierarchicalCheckboxes OrElse e.Item.Tag Is Nothing Then Return
            For Each child In GetChildren(e.Item.Tag)
                Dim item = ItemOf(child)
                If item IsNot Nothing AndAlso item.Checked <> e.Item.Checked Then item.Checked = e.Item.Checked
            Next
        End Sub

    End Class

End Namespace
