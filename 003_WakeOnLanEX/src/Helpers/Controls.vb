Namespace Helpers

    ''' <summary>
    ''' Moves the selected item of a plain ListView and sets its move buttons, for the older windows
    ''' (the framework's ListView has these as members).
    ''' </summary>
    Friend Module Controls

        ''' <summary> Enables each button only where the single selected item can move that way. </summary>
        Friend Sub MoveItemArrowsUpdate(listView As ListView, up As Control, down As Control, top As Control, bottom As Control)
            Dim index As Integer = If(listView.SelectedItems.Count = 1, listView.SelectedIndices(0), -1)
            up.Enabled = index > 0
            top.Enabled = index > 0
            down.Enabled = index >= 0 AndAlso index < listView.Items.Count - 1
            bottom.Enabled = down.Enabled
        End Sub

        Friend Sub MoveItemToTop(listView As ListView, item As ListViewItem)
            MoveItem(listView, item, Function(i) 0)
        End Sub

        Friend Sub MoveItemUp(listView As ListView, item As ListViewItem)
            MoveItem(listView, item, Function(i) i - 1)
        End Sub

        Friend Sub MoveItemDown(listView As ListView, item As ListViewItem)
            MoveItem(listView, item, Function(i) i + 1)
        End Sub

        Friend Sub MoveItemToBottom(listView As ListView, item As ListViewItem)
            MoveItem(listView, item, Function(i) Integer.MaxValue)
        End Sub

        ''' <summary> Moves item (Nothing: the selected one) to the index target gives, kept in range. </summary>
        Private Sub MoveItem(listView As ListView, item As ListViewItem, target As Func(Of Integer, Integer))
            If item Is Nothing AndAlso listView.SelectedItems.Count > 0 Then item = listView.SelectedItems(0)
            If item Is Nothing Then Return
            Dim newIndex As Integer = Math.Max(0, Math.Min(listView.Items.Count - 1, target(item.Index)))
            If newIndex = item.Index Then Return
            listView.BeginUpdate()
            listView.Items.Remove(item)
            listView.Items.Insert(newIndex, item)
            item.Selected = True
            listView.EndUpdate()
        End Sub

    End Module

End Namespace
