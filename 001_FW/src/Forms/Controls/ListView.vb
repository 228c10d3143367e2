Imports System.ComponentModel
Imports System.Globalization

Namespace Forms.Controls
''' <summary>
''' A list view with helpers to select, check, group, size and move items.
''' </summary>
Public Class ListView
    Inherits System.Windows.Forms.ListView

#Region "Enums"
    Public Enum ColumnSizeFlag
        Last
        Fill
    End Enum

    Public Enum DoubleClickActionFlag
        ''' <summary>A double-click toggles the item's check box, as the list does by itself.</summary>
        [Default]
        ''' <summary>A double-click leaves the check box alone.</summary>
        None
    End Enum

    Public Enum ItemSelectionModeFlag
        SelectAll
        SelectNone
        SelectInverse
    End Enum
#End Region

    ''' <summary>Where a moved item was and where it is now.</summary>
    Public Structure MoveItemResults
        Public OldIndex As Integer
        Public NewIndex As Integer
    End Structure

    Private _isEditingLabel As Boolean
    Private _doubleClicking As Boolean

    Public Sub New()
        Me.DoubleBuffered = True
    End Sub

#Region "Properties"
    Public Property AlternateLineColor As Color = Color.Empty

    Public Property InsertionMarkColor As Color
        Get
            Return Me.InsertionMark.Color
        End Get
        Set(value As Color)
            Me.InsertionMark.Color = value
        End Set
    End Property

    <DefaultValue(GetType(DoubleClickActionFlag), "Default")>
    Public Property DoubleClickAction As DoubleClickActionFlag = DoubleClickActionFlag.Default

    <Browsable(False)>
    Public ReadOnly Property CheckedItemsCount As Integer
        Get
            Return Me.CheckedItems.Count
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property IsEditingLabel As Boolean
        Get
            Return _isEditingLabel
        End Get
    End Property

    ''' <summary>The last state given to <see cref="SetGroupState"/>.</summary>
    <Browsable(False)>
    Public ReadOnly Property GroupState As Win32.Constants.ListViewGroupState
#End Region

#Region "Groups"
    ''' <summary>Returns the group with this header, adding it when missing.</summary>
    Public Function GetOrCreateGroup(header As String) As ListViewGroup
        For Each group As ListViewGroup In Me.Groups
            If String.Equals(group.Header, header, StringComparison.OrdinalIgnoreCase) Then Return group
        Next
        Return Me.Groups.Add(header, header)
    End Function

    ''' <summary>
    ''' Records the state (collapsible, collapsed) for the groups. Collapsing groups is a look of the
    ''' Windows list control; elsewhere the groups stay open.
    ''' </summary>
    Public Sub SetGroupState(state As Win32.Constants.ListViewGroupState)
        _GroupState = state
    End Sub
#End Region

#Region "Selection and checks"
    ''' <summary>Makes item the only selected and focused item and scrolls to it.</summary>
    Public Sub SelectItem(item As ListViewItem)
        If item Is Nothing OrElse item.ListView IsNot Me Then Return
        Me.SelectedItems.Clear()
        item.Selected = True
        item.Focused = True
        item.EnsureVisible()
    End Sub

    Public Sub SelectItemByIndex(index As Integer)
        If index >= 0 AndAlso index < Me.Items.Count Then SelectItem(Me.Items(index))
    End Sub

    ''' <summary>Selects the last item; returns it, or Nothing when the list is empty.</summary>
    Public Function SelectLastItem() As ListViewItem
        If Me.Items.Count = 0 Then Return Nothing
        Dim item = Me.Items(Me.Items.Count - 1)
        SelectItem(item)
        Return item
    End Function

    ''' <summary>Checks all, none, or inverts the check of every item.</summary>
    Public Sub CheckmarkItems(mode As ItemSelectionModeFlag, Optional beginUpdate As Boolean = True)
        If beginUpdate Then Me.BeginUpdate()
        For Each item As ListViewItem In Me.Items
            Select Case mode
                Case ItemSelectionModeFlag.SelectAll : item.Checked = True
                Case ItemSelectionModeFlag.SelectNone : item.Checked = False
                Case ItemSelectionModeFlag.SelectInverse : item.Checked = Not item.Checked
            End Select
        Next
        If beginUpdate Then Me.EndUpdate()
    End Sub
#End Region

#Region "Columns"
    ''' <summary>Gives the last column the width left over by the others, less padding.</summary>
    Public Sub SetLastColumnSize(mode As ColumnSizeFlag, padding As Integer)
        If Me.Columns.Count = 0 Then Return
        Dim last As ColumnHeader = Nothing
        Dim others As Integer = 0
        For Each column As ColumnHeader In Me.Columns
            If last Is Nothing OrElse column.DisplayIndex > last.DisplayIndex Then last = column
        Next
        For Each column As ColumnHeader In Me.Columns
            If column IsNot last Then others += column.Width
        Next
        last.Width = Math.Max(20, Me.ClientSize.Width - others - padding)
    End Sub
#End Region

#Region "Moving items"
    ''' <summary>Moves item (Nothing: the selected item) one place up.</summary>
    Public Function MoveItemUp(item As ListViewItem) As MoveItemResults
        Return MoveItem(item, Function(i) i - 1)
    End Function

    Public Function MoveItemDown(item As ListViewItem) As MoveItemResults
        Return MoveItem(item, Function(i) i + 1)
    End Function

    Public Function MoveItemToTop(item As ListViewItem) As MoveItemResults
        Return MoveItem(item, Function(i) 0)
    End Function

    Public Function MoveItemToBottom(item As ListViewItem) As MoveItemResults
        Return MoveItem(item, Function(i) Me.Items.Count - 1)
    End Function

    Private Function MoveItem(item As ListViewItem, target As Func(Of Integer, Integer)) As MoveItemResults
        If item Is Nothing AndAlso Me.SelectedItems.Count > 0 Then item = Me.SelectedItems(0)
        If item Is Nothing OrElse item.ListView IsNot Me Then Return New MoveItemResults With {.OldIndex = -1, .NewIndex = -1}
        Dim oldIndex = item.Index
        Dim newIndex = Math.Max(0, Math.Min(Me.Items.Count - 1, target(oldIndex)))
        If newIndex <> oldIndex Then
            Dim group = item.Group
            Me.BeginUpdate()
            Me.Items.RemoveAt(oldIndex)
            Me.Items.Insert(newIndex, item)
            If group IsNot Nothing Then item.Group = group
            Me.EndUpdate()
            SelectItem(item)
        End If
        Return New MoveItemResults With {.OldIndex = oldIndex, .NewIndex = newIndex}
    End Function

    ''' <summary>
    ''' Enables the four move buttons (controls or tool strip items) as the selected item allows.
    ''' </summary>
    Public Sub MoveItemArrowsUpdate(up As Object, down As Object, top As Object, bottom As Object)
        Dim index = If(Me.SelectedItems.Count > 0, Me.SelectedItems(0).Index, -1)
        Dim canUp = index > 0
        Dim canDown = index >= 0 AndAlso index < Me.Items.Count - 1
        SetEnabled(up, canUp) : SetEnabled(top, canUp)
        SetEnabled(down, canDown) : SetEnabled(bottom, canDown)
    End Sub

    Private Shared Sub SetEnabled(target As Object, enabled As Boolean)
        If TypeOf target Is Control Then
            DirectCast(target, Control).Enabled = enabled
        ElseIf TypeOf target Is ToolStripItem Then
            DirectCast(target, ToolStripItem).Enabled = enabled
        End If
    End Sub
#End Region

#Region "Overrides"
    Protected Overrides Sub OnBeforeLabelEdit(e As LabelEditEventArgs)
        MyBase.OnBeforeLabelEdit(e)
        _isEditingLabel = Not e.CancelEdit
    End Sub

    Protected Overrides Sub OnAfterLabelEdit(e As LabelEditEventArgs)
        _isEditingLabel = False
        MyBase.OnAfterLabelEdit(e)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        _doubleClicking = e.Clicks > 1
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        _doubleClicking = False
    End Sub

    Protected Overrides Sub OnItemCheck(ice As ItemCheckEventArgs)
        If _doubleClicking AndAlso DoubleClickAction = DoubleClickActionFlag.None Then ice.NewValue = ice.CurrentValue
        MyBase.OnItemCheck(ice)
    End Sub

    ''' <summary>Lays the column headers out again: Mono drops them from a list shown after being hidden.</summary>
    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        MyBase.OnVisibleChanged(e)
        If Visible AndAlso HeaderStyle <> ColumnHeaderStyle.None Then
            Dim style = HeaderStyle
            HeaderStyle = ColumnHeaderStyle.None
            HeaderStyle = style
        End If
    End Sub
#End Region

#Region "Sorting"
    ''' <summary>
    ''' Sorts a list by the clicked column, a second click on it reversing the order. Numbers,
    ''' then dates, compare as such; anything else compares as text.
    ''' </summary>
    Public Class ListViewItemComparer
        Implements IComparer

        Private ReadOnly _listView As System.Windows.Forms.ListView
        Private ReadOnly _ignoreCase As Boolean

        Public Property Column As Integer
        Public Property Order As SortOrder = SortOrder.Ascending

        Public Sub New(listView As System.Windows.Forms.ListView, Optional ignoreCase As Boolean = True)
            _listView = listView
            _ignoreCase = ignoreCase
        End Sub

        Public Sub ColumnClicked(e As ColumnClickEventArgs)
            If _listView.ListViewItemSorter Is Me AndAlso e.Column = Column Then
                Order = If(Order = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending)
            Else
                Column = e.Column
                Order = SortOrder.Ascending
            End If
            If _listView.ListViewItemSorter Is Me Then _listView.Sort() Else _listView.ListViewItemSorter = Me
        End Sub

        Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
            Dim result = CompareText(CellText(x), CellText(y), _ignoreCase)
            Return If(Order = SortOrder.Descending, -result, result)
        End Function

        Private Function CellText(item As Object) As String
            Dim lvi = TryCast(item, ListViewItem)
            If lvi Is Nothing Then Return ""
            Return If(Column < lvi.SubItems.Count, lvi.SubItems(Column).Text, "")
        End Function

        Friend Shared Function CompareText(a As String, b As String, ignoreCase As Boolean) As Integer
            Dim na, nb As Double
            If Double.TryParse(a, NumberStyles.Any, CultureInfo.CurrentCulture, na) AndAlso Double.TryParse(b, NumberStyles.Any, CultureInfo.CurrentCulture, nb) Then Return na.CompareTo(nb)
            Dim da, db As Date
            If Date.TryParse(a, CultureInfo.CurrentCulture, DateTimeStyles.None, da) AndAlso Date.TryParse(b, CultureInfo.CurrentCulture, DateTimeStyles.None, db) Then Return da.CompareTo(db)
            Return String.Compare(a, b, ignoreCase, CultureInfo.CurrentCulture)
        End Function
    End Class
#End Region

End Class
End Namespace
