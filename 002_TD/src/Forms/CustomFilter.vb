' Shows filter sets as expandable parent rows, with each set's filters as child rows, in a tree
' list view. On load it builds one sample set holding one filter. Setup_TreeListView installs the
' expand, children and column getters before the rows are set. Editing a filter's operator cell
' swaps in a drop-down of comparisons. An editing flag, shared by the edit handlers and the key
' handlers, keeps an Escape that ends an edit from also closing the form.
Imports BrightIdeasSoftware
Imports FW.Forms.Controls
Imports FW.ExtensionMethods
Imports TD.Types

Namespace Forms
Friend Class CustomFilter
#Region "Private Variables"
    ''' <summary>
    ''' Set when an operator edit starts and cleared when any cell edit finishes.
    ''' </summary>
    Private isCellEditing As Boolean
    ''' <summary>
    ''' Taken at Escape key-down so that key-up can tell the press began during an edit, even if the
    ''' edit has been cleared by then.
    ''' </summary>
    Private escapeDownWhileEditing As Boolean
#End Region

#Region "Private Events"
    Private Sub CustomFilter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '' Yup, we will make a pretend dataset
        Dim _testDataSet As New List(Of FilterSet)

        '' Adding a test FilterSet with a Filter
        Dim _subTestSet As New FilterSet
        _subTestSet.Filters.Add(New Filter("Filter Name", "Filter Value"))
        _testDataSet.Add(_subTestSet)

        '' Setup the TreeListView
        Setup_TreeListView()
        tvwFilters.SetObjects(_testDataSet)

    End Sub

    Private Sub CustomFilter_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then escapeDownWhileEditing = isCellEditing
    End Sub

    Private Sub CustomFilter_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                ' Closes the form only when no edit is open now and none was open when this Escape
                ' went down.
                If isCellEditing = False AndAlso Not escapeDownWhileEditing Then Me.Close()

            Case Keys.F12, Keys.PrintScreen
                ' F12 and PrintScreen both take a screenshot of this form.
                Common.Gui.ScreenshotForm(Me)
        End Select
    End Sub

    Private Sub CustomFilter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Keeps the shared field from pointing at a form that is closing.
        Common.Forms._customFilter = Nothing
    End Sub

    Private Sub tvwFilters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tvwFilters.SelectedIndexChanged

    End Sub

    Private Sub tvwFilters_CellEditStarting(sender As Object, e As CellEditEventArgs) Handles tvwFilters.CellEditStarting
        ' Only Filter rows get the custom editor, and only in the operator column; other cells
        ' keep the list's default editing.
        If e.Column Is tvwFilters_Operator AndAlso TypeOf e.RowObject Is Filter Then
            Me.isCellEditing = True

            ' Each item holds a comparison value as its data and a readable label as its text.
            Dim _szCombo As New ComboBoxEx With {.Bounds = e.CellBounds, .Font = tvwFilters.Font, .DropDownStyle = ComboBoxStyle.DropDownList}
            _szCombo.Items.Add(Filter.GeneralComparison.Equal, "Equals", Nothing)
            _szCombo.Items.Add(Filter.GeneralComparison.NotEqual, "Does Not Equal", Nothing)

            Dim _RowFilter As Filter = DirectCast(e.RowObject, Filter)
            ' Preselects the item whose data matches the filter's current comparison.
            _szCombo.SelectItemByData(_RowFilter.Comparison, -1)

            e.Control = _szCombo
        End If
    End Sub

    Private Sub tvwFilters_CellEditValidating(sender As Object, e As CellEditEventArgs) Handles tvwFilters.CellEditValidating

    End Sub

    Private Sub tvwFilters_CellEditFinishing(sender As Object, e As CellEditEventArgs) Handles tvwFilters.CellEditFinishing
        ' Cleared for every finishing edit, not just operator edits, so a later Escape is not held
        ' back.
        Me.isCellEditing = False

        ' A confirmed operator edit is written to the row's filter; a cancelled one leaves it.
        If Not e.Cancel AndAlso e.Column Is tvwFilters_Operator AndAlso TypeOf e.Control Is ComboBoxEx Then
            ' Reads the chosen comparison back from the selected item's data.
            DirectCast(e.RowObject, Filter).Comparison = DirectCast(DirectCast(e.Control, ComboBoxEx).SelectedItemData, Filter.GeneralComparison)
        End If
    End Sub

    Private Sub tvwFilters_CellEditFinished(sender As Object, e As CellEditEventArgs) Handles tvwFilters.CellEditFinished

    End Sub
#End Region

#Region "Private Functions"
    Private Sub Setup_TreeListView()
        With tvwFilters
            ' Only FilterSet rows show an expander, so filters stay leaves.
            .CanExpandGetter = Function(model As Object) TypeOf (model) Is FilterSet
            ' A FilterSet's children are its Filters list; any other row has none.
            .ChildrenGetter = Function(model As Object) If(TypeOf (model) Is FilterSet, CType(model, FilterSet).Filters, Nothing)

            '' Method for the Name column
            '' We have to override the default anonymous function when the
            '' Filter Name is EMPTY
            tvwFilters_Name.AspectGetter = Function(model) If(TypeOf (model) Is FilterSet,
                                                              If(CType(model, FilterSet).Name.IsEmpty(True), "<untitled>",
                                                              CType(model, FilterSet).Name),
                                                              CType(model, Filter).Name)

            '' Anonymous function if we specify Comparison as a typeof 'Filter.'
            '' Otherwise since we are adding FilterSets as Parent nodes, they
            '' will show up as BLANK columns with no values.
            tvwFilters_Operator.AspectGetter = Function(model) If(TypeOf (model) Is Filter, CType(model, Filter).Comparison.ToString, Nothing)

            '' Same as above
            tvwFilters_Value.AspectGetter = Function(model) If(TypeOf (model) Is Filter, CType(model, Filter).Value, Nothing)
        End With
    End Sub
#End Region
End Class
End Namespace
