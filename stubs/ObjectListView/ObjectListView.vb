' Stand-in for BrightIdeasSoftware's ObjectListView library: ObjectListView, FastObjectListView, OLVGroup and the
' event args, written from Twitter Delitter's calls. A plain Windows Forms ListView that shows a list of model
' objects as rows (one column each, read by OLVColumn), sorts, groups, filters (ModelFilter), keeps check marks
' (CheckedAspectName) and edits cells.
Imports System.ComponentModel

Namespace BrightIdeasSoftware

    Public Class ItemsChangedEventArgs
        Inherits EventArgs

        Public Sub New(newObjectCount As Integer)
            Me.NewObjectCount = newObjectCount
        End Sub

        Public ReadOnly Property NewObjectCount As Integer
    End Class

    Public Class FormatRowEventArgs
        Inherits EventArgs

        Public Property ListView As ObjectListView
        Public Property Item As ListViewItem
        Public Property Model As Object
        Public Property UseCellFormatEvents As Boolean
    End Class

    Public Class CellEditEventArgs
        Inherits EventArgs

        Public Property Column As OLVColumn
        Public Property RowObject As Object
        Public Property ListViewItem As ListViewItem
        Public Property CellBounds As Rectangle
        Public Property Control As Control
        Public Property Value As Object
        Public Property NewValue As Object
        Public Property Cancel As Boolean
    End Class

    ''' <summary>A group of rows; collapsing it takes its rows out of view.</summary>
    Public Class OLVGroup

        Private ReadOnly _owner As ObjectListView
        Private _collapsed As Boolean

        Friend Sub New(owner As ObjectListView, key As Object, header As String)
            _owner = owner
            Me.Key = key
            ListViewGroup = New ListViewGroup(header)
        End Sub

        Public ReadOnly Property Key As Object
        Public ReadOnly Property ListViewGroup As ListViewGroup
        Friend ReadOnly Property Items As New List(Of ListViewItem)

        Public Property Header As String
            Get
                Return ListViewGroup.Header
            End Get
            Set(value As String)
                ListViewGroup.Header = value
            End Set
        End Property

        Public Property Collapsed As Boolean
            Get
                Return _collapsed
            End Get
            Set(value As Boolean)
                If value = _collapsed Then Return
                _collapsed = value
                ' Collapsing here removes the group's items from the ListView and expanding adds
                ' them back, so Items and SelectedObjects change with it; ObjectListView instead
                ' collapses the native group and keeps its items in the list.
                _owner.ShowGroupItems(Me)
            End Set
        End Property

    End Class

    ''' <summary>A ListView over a list of model objects.</summary>
    Public Class ObjectListView
        Inherits ListView
        Implements ISupportInitialize

        Public Enum CellEditActivateMode
            None
            SingleClick
            DoubleClick
        End Enum

        Public Event ItemsChanged As EventHandler(Of ItemsChangedEventArgs)
        Public Event FormatRow As EventHandler(Of FormatRowEventArgs)
        Public Event CellEditStarting As EventHandler(Of CellEditEventArgs)
        Public Event CellEditValidating As EventHandler(Of CellEditEventArgs)
        Public Event CellEditFinishing As EventHandler(Of CellEditEventArgs)
        Public Event CellEditFinished As EventHandler(Of CellEditEventArgs)

        Private ReadOnly _objects As New ArrayList
        Private ReadOnly _items As New Dictionary(Of Object, ListViewItem)
        Private ReadOnly _checked As New HashSet(Of Object)
        Private _filtered As New ArrayList
        Private _groups As List(Of OLVGroup)
        Private _modelFilter As IModelFilter
        Private _useFiltering As Boolean
        Private _building As Integer
        Private _initializing As Boolean
        Private _editArgs As CellEditEventArgs

#Region "Designer properties"

        Public ReadOnly Property AllColumns As New List(Of OLVColumn)
        Public Property CellEditActivation As CellEditActivateMode
        Public Property CellEditUseWholeCell As Boolean
        Public Property CheckedAspectName As String = ""
        Public Property HeaderUsesThemes As Boolean
        Public Property ShowImagesOnSubItems As Boolean
        Public Property ShowItemCountOnGroups As Boolean
        Public Property SortGroupItemsByPrimaryColumn As Boolean = True
        Public Property UseCellFormatEvents As Boolean
        Public Property UseExplorerTheme As Boolean
        Public Property UseTranslucentSelection As Boolean

        ''' <summary>Kept for the designer only: the rows are always real ListView items.</summary>
        Public Shadows Property VirtualMode As Boolean

        Public Shadows Property ShowGroups As Boolean
            Get
                Return MyBase.ShowGroups
            End Get
            Set(value As Boolean)
                MyBase.ShowGroups = value
                If _objects.Count > 0 Then BuildList()
            End Set
        End Property

        Public Property UseFiltering As Boolean
            Get
                Return _useFiltering
            End Get
            Set(value As Boolean)
                _useFiltering = value
                If _objects.Count > 0 Then BuildList()
            End Set
        End Property

        Public Property ModelFilter As IModelFilter
            Get
                Return _modelFilter
            End Get
            Set(value As IModelFilter)
                _modelFilter = value
                BuildList()
            End Set
        End Property

        Public Property PrimarySortColumn As OLVColumn
        Public Property PrimarySortOrder As SortOrder

        Public Property LastSortColumn As OLVColumn
            Get
                Return PrimarySortColumn
            End Get
            Set(value As OLVColumn)
                PrimarySortColumn = value
            End Set
        End Property

        Public Property LastSortOrder As SortOrder
            Get
                Return PrimarySortOrder
            End Get
            Set(value As SortOrder)
                PrimarySortOrder = value
            End Set
        End Property

        ''' <summary>The groups shown, or Nothing while the list is not grouped.</summary>
        Public ReadOnly Property OLVGroups As IList(Of OLVGroup)
            Get
                Return _groups
            End Get
        End Property

#End Region

#Region "Objects"

        Public Overridable Sub SetObjects(collection As IEnumerable)
            _objects.Clear()
            If collection IsNot Nothing Then
                For Each o In collection
                    _objects.Add(o)
                Next
            End If
            _checked.IntersectWith(_objects.Cast(Of Object)())
            BuildList()
        End Sub

        Public Sub ClearObjects()
            SetObjects(Nothing)
        End Sub

        Public Sub AddObject(modelObject As Object)
            _objects.Add(modelObject)
            BuildList()
        End Sub

        Public Sub RemoveObject(modelObject As Object)
            If modelObject Is Nothing OrElse Not _objects.Contains(modelObject) Then Return
            _objects.Remove(modelObject)
            _filtered.Remove(modelObject)
            _checked.Remove(modelObject)
            Dim item As ListViewItem = Nothing
            If _items.TryGetValue(modelObject, item) Then
                _items.Remove(modelObject)
                If item.ListView IsNot Nothing Then item.Remove()
                If _groups IsNot Nothing Then
                    For Each g In _groups
                        g.Items.Remove(item)
                    Next
                End If
            End If
            RaiseEvent ItemsChanged(Me, New ItemsChangedEventArgs(_filtered.Count))
        End Sub

        Public Sub RefreshObject(modelObject As Object)
            Dim item As ListViewItem = Nothing
            If modelObject Is Nothing OrElse Not _items.TryGetValue(modelObject, item) Then Return
            _building += 1
            Try
                FillItem(item, modelObject, item.IndentCount)
            Finally
                _building -= 1
            End Try
        End Sub

        Public Sub RefreshObjects(modelObjects As IList)
            If modelObjects Is Nothing Then Return
            For Each o In modelObjects
                RefreshObject(o)
            Next
        End Sub

        ''' <summary>The objects that pass the filter, in display order.</summary>
        Public ReadOnly Property FilteredObjects As IEnumerable
            Get
                Return New ArrayList(_filtered)
            End Get
        End Property

        Public Property SelectedObjects As IList
            Get
                Dim result As New ArrayList
                For Each item As ListViewItem In SelectedItems
                    result.Add(item.Tag)
                Next
                Return result
            End Get
            Set(value As IList)
                For Each item As ListViewItem In Items
                    item.Selected = value IsNot Nothing AndAlso value.Contains(item.Tag)
                Next
            End Set
        End Property

        Public Property SelectedObject As Object
            Get
                Return If(SelectedItems.Count > 0, SelectedItems(0).Tag, Nothing)
            End Get
            Set(value As Object)
                SelectedObjects = If(value Is Nothing, Nothing, New ArrayList From {value})
            End Set
        End Property

        Public ReadOnly Property CheckedObjects As IList
            Get
                Dim result As New ArrayList
                For Each o In _filtered
                    If IsChecked(o) Then result.Add(o)
                Next
                Return result
            End Get
        End Property

        Public Sub UncheckObject(modelObject As Object)
            If modelObject Is Nothing Then Return
            SetChecked(modelObject, False)
            Dim item As ListViewItem = Nothing
            If _items.TryGetValue(modelObject, item) Then item.Checked = False
        End Sub

        Public Sub UncheckObjects(modelObjects As IEnumerable)
            For Each o In modelObjects
                UncheckObject(o)
            Next
        End Sub

        Public Overloads Sub Sort(column As OLVColumn, order As SortOrder)
            PrimarySortColumn = column
            PrimarySortOrder = order
            BuildList()
        End Sub

#End Region

#Region "Building the rows"

        ''' <summary>The rows for the given (filtered, sorted) models with their indent levels.</summary>
        Protected Overridable Function GetRows(models As IList(Of Object)) As List(Of KeyValuePair(Of Object, Integer))
            Return models.Select(Function(m) New KeyValuePair(Of Object, Integer)(m, 0)).ToList()
        End Function

        Protected Sub BuildList()
            If _initializing Then Return
            Dim selected = SelectedObjects
            Dim models As IEnumerable(Of Object) = _objects.Cast(Of Object)()
            If _useFiltering AndAlso _modelFilter IsNot Nothing Then models = models.Where(Function(m) _modelFilter.Filter(m))
            Dim sortColumn = PrimarySortColumn
            If sortColumn IsNot Nothing AndAlso PrimarySortOrder <> SortOrder.None Then
                Dim comparer = Collections.Generic.Comparer(Of Object).Create(AddressOf CompareValues)
                models = If(PrimarySortOrder = SortOrder.Ascending,
                            models.OrderBy(Function(m) sortColumn.GetValue(m), comparer),
                            models.OrderByDescending(Function(m) sortColumn.GetValue(m), comparer))
            End If
            Dim rows = GetRows(models.ToList())

            _building += 1
            BeginUpdate()
            Try
                Items.Clear()
                Groups.Clear()
                _items.Clear()
                _filtered = New ArrayList(rows.Select(Function(r) r.Key).ToList())
                Dim newItems As New List(Of ListViewItem)
                For Each row In rows
                    Dim item As New ListViewItem()
                    FillItem(item, row.Key, row.Value)
                    _items(row.Key) = item
                    newItems.Add(item)
                Next

                _groups = Nothing
                Dim groupColumn = If(sortColumn, Columns.OfType(Of OLVColumn).FirstOrDefault())
                If MyBase.ShowGroups AndAlso groupColumn IsNot Nothing Then
                    _groups = New List(Of OLVGroup)
                    Dim byKey As New Dictionary(Of Object, OLVGroup)
                    For Each item In newItems
                        Dim key = If(groupColumn.GetGroupKey(item.Tag), "")
                        Dim group As OLVGroup = Nothing
                        If Not byKey.TryGetValue(key, group) Then
                            group = New OLVGroup(Me, key, groupColumn.ConvertGroupKeyToTitle(key))
                            byKey.Add(key, group)
                            _groups.Add(group)
                            Groups.Add(group.ListViewGroup)
                        End If
                        group.Items.Add(item)
                        item.Group = group.ListViewGroup
                    Next
                    If ShowItemCountOnGroups Then
                        For Each g In _groups
                            ' The count is appended as " (n)" to the header; ObjectListView
                            ' formats it through its GroupWithItemCountFormat and
                            ' GroupWithItemCountSingularFormat properties instead, which this stub
                            ' does not have.
                            g.Header = $"{g.Header} ({g.Items.Count})"
                        Next
                    End If
                End If
                Items.AddRange(newItems.ToArray())
                If selected.Count > 0 Then SelectedObjects = selected
            Finally
                EndUpdate()
                _building -= 1
            End Try
            FitFreeSpace()
            RaiseEvent ItemsChanged(Me, New ItemsChangedEventArgs(_filtered.Count))
        End Sub

        Private Sub FillItem(item As ListViewItem, model As Object, level As Integer)
            item.Tag = model
            item.IndentCount = level
            item.SubItems.Clear()
            Dim columns = Me.Columns.Cast(Of ColumnHeader)().ToList()
            For i = 0 To columns.Count - 1
                Dim column = TryCast(columns(i), OLVColumn)
                Dim text = If(column Is Nothing, "", column.GetStringValue(model))
                If i = 0 Then
                    ' The indent level is written into the first cell's text as four spaces per
                    ' level, so for a level 2 row that text starts with eight spaces before the
                    ' column value; ObjectListView indents through IndentCount and leaves the text
                    ' as it is.
                    item.Text = New String(" "c, level * 4) & text
                Else
                    item.SubItems.Add(text)
                End If
            Next
            item.Checked = IsChecked(model)
            item.Font = Font
            item.ForeColor = ForeColor
            ' Only FormatRow is raised, once per filled row; this stub has no FormatCell event,
            ' which ObjectListView raises for each cell when UseCellFormatEvents is True, so the
            ' flag is only passed along here.
            RaiseEvent FormatRow(Me, New FormatRowEventArgs With {.ListView = Me, .Item = item, .Model = model, .UseCellFormatEvents = UseCellFormatEvents})
        End Sub

        ''' <summary>Takes a collapsed group's rows out of view, or puts an expanded group's rows back.</summary>
        Friend Sub ShowGroupItems(group As OLVGroup)
            BeginUpdate()
            _building += 1
            Try
                For Each item In group.Items
                    If group.Collapsed Then
                        If item.ListView IsNot Nothing Then item.Remove()
                    ElseIf item.ListView Is Nothing Then
                        Items.Add(item)
                        item.Group = group.ListViewGroup
                    End If
                Next
            Finally
                _building -= 1
                EndUpdate()
            End Try
        End Sub

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If a Is Nothing Then Return If(b Is Nothing, 0, -1)
            If b Is Nothing Then Return 1
            If a.GetType() Is b.GetType() AndAlso TypeOf a Is IComparable Then Return DirectCast(a, IComparable).CompareTo(b)
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function

        Private Sub FitFreeSpace()
            If View <> View.Details Then Return
            Dim fill = Columns.OfType(Of OLVColumn)().Where(Function(c) c.FillsFreeSpace).ToList()
            If fill.Count = 0 Then Return
            Dim used = Columns.Cast(Of ColumnHeader)().Where(Function(c) Not fill.Contains(TryCast(c, OLVColumn))).Sum(Function(c) c.Width)
            Dim free = ClientSize.Width - used - SystemInformation.VerticalScrollBarWidth
            For Each c In fill
                ' The free width is split evenly among the filling columns, each getting at least
                ' 60 pixels; ObjectListView shares it by each column's FreeSpaceProportion and
                ' keeps within the column's own minimum and maximum widths.
                c.Width = Math.Max(60, free \ fill.Count)
            Next
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            FitFreeSpace()
        End Sub

#End Region

#Region "Check marks"

        ''' <summary>The row item of a model, or Nothing.</summary>
        Protected Function ItemOf(model As Object) As ListViewItem
            Dim item As ListViewItem = Nothing
            If model IsNot Nothing Then _items.TryGetValue(model, item)
            Return item
        End Function

        Private Function IsChecked(model As Object) As Boolean
            If String.IsNullOrEmpty(CheckedAspectName) Then Return _checked.Contains(model)
            Dim value = New OLVColumn With {.AspectName = CheckedAspectName}.GetValue(model)
            Return value IsNot Nothing AndAlso CBool(value)
        End Function

        Private Sub SetChecked(model As Object, value As Boolean)
            If Not String.IsNullOrEmpty(CheckedAspectName) Then
                Dim column As New OLVColumn With {.AspectName = CheckedAspectName}
                column.PutValue(model, value)
            ElseIf value Then
                _checked.Add(model)
            Else
                _checked.Remove(model)
            End If
        End Sub

        Protected Overrides Sub OnItemCheck(ice As ItemCheckEventArgs)
            If _building = 0 Then MyBase.OnItemCheck(ice)
        End Sub

        Protected Overrides Sub OnItemChecked(e As ItemCheckedEventArgs)
            If _building > 0 Then Return
            If e.Item.Tag IsNot Nothing Then SetChecked(e.Item.Tag, e.Item.Checked)
            MyBase.OnItemChecked(e)
        End Sub

#End Region

#Region "Sorting by header click"

        Protected Overrides Sub OnColumnClick(e As ColumnClickEventArgs)
            MyBase.OnColumnClick(e)
            Dim column = TryCast(Columns(e.Column), OLVColumn)
            If column Is Nothing OrElse Not column.Sortable OrElse HeaderStyle <> ColumnHeaderStyle.Clickable Then Return
            Sort(column, If(column Is PrimarySortColumn AndAlso PrimarySortOrder = SortOrder.Ascending, SortOrder.Descending, SortOrder.Ascending))
        End Sub

#End Region

#Region "Cell editing"

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If CellEditActivation = CellEditActivateMode.SingleClick Then StartCellEdit(e.Location)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            If CellEditActivation = CellEditActivateMode.DoubleClick Then StartCellEdit(e.Location)
        End Sub

        Private Sub StartCellEdit(location As Point)
            Dim hit = HitTest(location)
            If hit.Item Is Nothing OrElse hit.SubItem Is Nothing Then Return
            Dim index = hit.Item.SubItems.IndexOf(hit.SubItem)
            Dim column = TryCast(Columns(index), OLVColumn)
            If column Is Nothing Then Return
            FinishCellEdit(False)
            Dim bounds = hit.SubItem.Bounds
            If index = 0 Then bounds.Width = column.Width
            Dim value = column.GetValue(hit.Item.Tag)
            ' The editor is always a TextBox unless a CellEditStarting handler replaces
            ' args.Control; ObjectListView picks a default editor by the value's type, such as a
            ' check box for Boolean values or a numeric box for integers.
            Dim args As New CellEditEventArgs With {.Column = column, .RowObject = hit.Item.Tag, .ListViewItem = hit.Item, .CellBounds = bounds, .Value = value,
                                                   .Control = New TextBox With {.Bounds = bounds, .Text = Convert.ToString(value, Globalization.CultureInfo.CurrentCulture)}}
            RaiseEvent CellEditStarting(Me, args)
            If args.Cancel OrElse args.Control Is Nothing Then Return
            _editArgs = args
            Controls.Add(args.Control)
            AddHandler args.Control.KeyDown, AddressOf Editor_KeyDown
            AddHandler args.Control.Leave, AddressOf Editor_Leave
            args.Control.Focus()
        End Sub

        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            If e.KeyCode = Keys.Enter Then FinishCellEdit(False)
            If e.KeyCode = Keys.Escape Then FinishCellEdit(True)
        End Sub

        Private Sub Editor_Leave(sender As Object, e As EventArgs)
            FinishCellEdit(False)
        End Sub

        ''' <summary>Ends a running cell edit, writing the editor's value back unless cancelled.</summary>
        Public Sub FinishCellEdit(cancel As Boolean)
            Dim args = _editArgs
            If args Is Nothing Then Return
            _editArgs = Nothing
            Dim editor = args.Control
            RemoveHandler editor.KeyDown, AddressOf Editor_KeyDown
            RemoveHandler editor.Leave, AddressOf Editor_Leave
            args.NewValue = EditorValue(editor)
            args.Cancel = cancel
            If Not cancel Then RaiseEvent CellEditValidating(Me, args)
            RaiseEvent CellEditFinishing(Me, args)
            If Not args.Cancel Then
                args.Column.PutValue(args.RowObject, args.NewValue)
                RefreshObject(args.RowObject)
            End If
            RaiseEvent CellEditFinished(Me, args)
            Controls.Remove(editor)
            editor.Dispose()
            Focus()
        End Sub

        Private Shared Function EditorValue(editor As Control) As Object
            If TypeOf editor Is ComboBox Then Return If(DirectCast(editor, ComboBox).SelectedItem, editor.Text)
            If TypeOf editor Is NumericUpDown Then Return DirectCast(editor, NumericUpDown).Value
            If TypeOf editor Is CheckBox Then Return DirectCast(editor, CheckBox).Checked
            If TypeOf editor Is DateTimePicker Then Return DirectCast(editor, DateTimePicker).Value
            Return editor.Text
        End Function

#End Region

#Region "ISupportInitialize"

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _initializing = False
        End Sub

#End Region

    End Class

    ''' <summary>The designer's fast list; here the same list as ObjectListView.</summary>
    Public Class FastObjectListView
        Inherits ObjectListView
    End Class

End Namespace
