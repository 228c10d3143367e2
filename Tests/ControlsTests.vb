Imports System.IO
Imports System.Windows.Forms
Imports FW.Forms.Controls
Imports Xunit

Public Class ControlsTests

    <Fact>
    Public Sub ComboBoxEx_SelectsByKey()
        Using cbo As New ComboBoxEx()
            ' SelectItemByKey's second argument is the index used when no item has the key, as the
            ' "icon:missing" call with 0 shows.
            cbo.Items.Add("Alcohol", "icon:alcohol", Nothing)
            cbo.Items.Add("Drugs", "icon:drugs", Nothing)
            cbo.SelectItemByKey("icon:drugs", -1)
            Assert.Equal(1, cbo.SelectedIndex)
            cbo.SelectItemByKey("icon:missing", 0)
            Assert.Equal(0, cbo.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub ComboBoxEx_SelectsByData_SkippingSeparators()
        Using cbo As New ComboBoxEx()
            cbo.Items.Add(DayOfWeek.Monday, "Monday")
            ' The separator counts as an item, so Friday sits at index 2, and SelectItemByData
            ' must step past the separator to find it.
            cbo.Items.Add(New ComboBoxEx.ComboBoxExItemSeparator("Later"))
            cbo.Items.Add(DayOfWeek.Friday, "Friday")
            cbo.SelectItemByData(DayOfWeek.Friday)
            Assert.Equal(DayOfWeek.Friday, cbo.SelectedItemData)
            ' No item holds Sunday, so the fallback -1 clears the selection.
            cbo.SelectItemByData(DayOfWeek.Sunday, -1)
            Assert.Equal(-1, cbo.SelectedIndex)
            ' Choosing the separator moves on to the next real item.
            cbo.SelectedIndex = 1
            Assert.Equal(2, cbo.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub ListView_MoveItems_ReturnNewIndex()
        Using lvw = NewListView()
            lvw.Items.AddRange({New ListViewItem("A"), New ListViewItem("B"), New ListViewItem("C")})
            ' With Nothing, MoveItemUp works on the selected item, C at index 2, which lands at
            ' index 1: "A C B".
            lvw.Items(2).Selected = True
            Assert.Equal(1, lvw.MoveItemUp(Nothing).NewIndex)
            Assert.Equal("A C B", Texts(lvw))
            ' A at index 0 moves down to 1, giving "C A B".
            Assert.Equal(1, lvw.MoveItemDown(lvw.Items(0)).NewIndex)
            Assert.Equal("C A B", Texts(lvw))
            ' C is already first, so moving it up leaves it at index 0.
            Assert.Equal(0, lvw.MoveItemUp(lvw.Items(0)).NewIndex)
            ' C goes from index 0 to the end, giving "A B C".
            lvw.MoveItemToBottom(lvw.Items(0))
            Assert.Equal("A B C", Texts(lvw))
        End Using
    End Sub

    <Theory>
    <InlineData("10|9|100", "9|10|100")>
    <InlineData("1 March 2021|31 December 2020|15 January 2021", "31 December 2020|15 January 2021|1 March 2021")>
    <InlineData("b|C|a", "a|b|C")>
    Public Sub ListViewItemComparer_OrdersNumbersDatesAndText(values As String, expected As String)
        Using lvw = NewListView()
            For Each v In values.Split("|"c)
                ' Every item's text is "x" and the value goes into subitem 1, the column the
                ' sorter is told about below.
                lvw.Items.Add(New ListViewItem({"x", v}))
            Next
            Dim sorter As New FW.Forms.Controls.ListView.ListViewItemComparer(lvw, True)
            ' The rows show the kinds of compare: numbers by value (9, 10, 100, where text order
            ' would put 10 before 9), dates by date, and text without case (a, b, C, where ordinal
            ' order would put C first).
            sorter.ColumnClicked(New ColumnClickEventArgs(1))
            Assert.Equal(expected, Texts(lvw, 1, "|"))
            ' A second click on the same column reverses the order.
            sorter.ColumnClicked(New ColumnClickEventArgs(1))
            ' The expected order split, reversed with LINQ and joined again, e.g. "100|10|9".
            Assert.Equal(String.Join("|", expected.Split("|"c).Reverse()), Texts(lvw, 1, "|"))
        End Using
    End Sub

    <Fact>
    Public Sub ColumnEditor_SavesOrderAndWidths_AndRestoresThem()
        ' A new folder for each run, so no earlier Columns.xml is found; the Finally deletes the
        ' whole folder.
        Dim file = Path.Combine(Path.GetTempPath(), "controls-tests-" & Guid.NewGuid().ToString("N"), "Columns.xml")
        Try
            Using lvw As New FW.Forms.Controls.ListView()
                Dim editor = NewEditor(lvw, file)
                ' Only port, the one column whose fifth argument is False, is left out; the rest
                ' keep the DefaultColumns order.
                Assert.Equal("name ip status", Names(lvw))
                ' The user drags "status" to the front and widens "name".
                lvw.Columns("status").DisplayIndex = 0
                lvw.Columns("name").Width = 250
                ' The new width of name is handed to the editor; after UpdateColumn and Dispose
                ' the file must exist.
                editor.UpdateColumn(lvw.Columns("name"))
                editor.Dispose()
            End Using
            Assert.True(IO.File.Exists(file))

            ' A fresh list with the same defaults and file: the saved order and width replace the
            ' defaults, while ip keeps its default of 70.
            Using lvw As New FW.Forms.Controls.ListView()
                NewEditor(lvw, file)
                Assert.Equal("status name ip", Names(lvw))
                Assert.Equal(250, lvw.Columns("name").Width)
                Assert.Equal(70, lvw.Columns("ip").Width)
            End Using
        Finally
            ' Path.GetDirectoryName(file) is the per-run folder, deleted with everything in it.
            If Directory.Exists(Path.GetDirectoryName(file)) Then Directory.Delete(Path.GetDirectoryName(file), True)
        End Try
    End Sub

    ''' <summary>A list with its window handle, as on a form (selection and sorting need it).</summary>
    Private Shared Function NewListView() As FW.Forms.Controls.ListView
        ' Details view, so columns and subitems are used.
        Dim lvw As New FW.Forms.Controls.ListView With {.View = View.Details}
        lvw.Columns.Add("a") : lvw.Columns.Add("b")
        ' Reading Handle creates the window; a zero handle would fail here rather than in the
        ' test.
        Assert.NotEqual(IntPtr.Zero, lvw.Handle)
        Return lvw
    End Function

    Private Shared Function NewEditor(lvw As FW.Forms.Controls.ListView, file As String) As FW.ColumnEditor
        Dim editor As New FW.ColumnEditor(lvw, file)
        editor.DefaultColumns.Add(New FW.ColumnEditor.Column("name", "Name", Nothing, 100, True, False, ""))
        editor.DefaultColumns.Add(New FW.ColumnEditor.Column("ip", "IP", Nothing, 70, True, True, ""))
        editor.DefaultColumns.Add(New FW.ColumnEditor.Column("port", "Port", Nothing, 60, False, True, ""))
        editor.DefaultColumns.Add(New FW.ColumnEditor.Column("status", "Status", Nothing, 120, True, True, ""))
        ' Load runs before DisplayColumns so that saved order and widths, where the file exists,
        ' are what is shown; on the first call it doesn't exist yet.
        editor.Load(file)
        editor.DisplayColumns()
        Return editor
    End Function

    Private Shared Function Texts(lvw As System.Windows.Forms.ListView, Optional column As Integer = 0, Optional separator As String = " ") As String
        ' Subitem column of each item, in the list's current order; subitem 0 is the item's own
        ' text.
        Return String.Join(separator, lvw.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(column).Text))
    End Function

    Private Shared Function Names(lvw As System.Windows.Forms.ListView) As String
        Return String.Join(" ", lvw.Columns.Cast(Of ColumnHeader)().Select(Function(c) c.Name))
    End Function

End Class
