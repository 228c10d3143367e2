Imports System.IO
Imports ListView = FW.Forms.Controls.ListView

''' <summary>
''' Keeps the columns of a list: which are shown, in what order and how wide. It fills the list
''' from <see cref="DefaultColumns"/> and its file, lets the user change them in a dialog and
''' saves them back to the file.
''' </summary>
Public Class ColumnEditor
    Implements IDisposable

    ''' <summary>One column the list can show.</summary>
    Public Class Column
        Public Sub New(name As String, text As String, textAlign As HorizontalAlignment, width As Integer, visible As Boolean, canBeHidden As Boolean, description As String)
            Me.Name = name
            Me.Text = text
            Me.TextAlign = textAlign
            Me.Width = width
            Me.Visible = visible OrElse Not canBeHidden
            Me.CanBeHidden = canBeHidden
            Me.Description = description
        End Sub

        Public Property Name As String
        Public Property Text As String
        Public Property TextAlign As HorizontalAlignment
        Public Property Width As Integer
        Public Property Visible As Boolean
        Public Property CanBeHidden As Boolean
        Public Property Description As String

        Friend Function Clone() As Column
            Return DirectCast(Me.MemberwiseClone(), Column)
        End Function

        Public Overrides Function ToString() As String
            Return Me.Text
        End Function
    End Class

    Private ReadOnly _listView As ListView
    Private _fileName As String

    Public Sub New(listView As ListView, fileName As String)
        _listView = listView
        _fileName = fileName
    End Sub

    ''' <summary>The columns the list offers, in their first order; filled by the program.</summary>
    Public ReadOnly Property DefaultColumns As New List(Of Column)

    ''' <summary>The columns in their current order, shown and hidden.</summary>
    Friend Property Columns As New List(Of Column)

    ''' <summary>
    ''' Starts from the default columns, then applies the order, widths and visibility saved in
    ''' fileName (saved names no longer offered are dropped; new defaults keep their place at the end).
    ''' </summary>
    Public Sub Load(fileName As String)
        _fileName = fileName
        Columns = DefaultColumns.Select(Function(c) c.Clone()).ToList()
        If Not File.Exists(fileName) Then Return
        Dim position = 0
        For Each saved In XDocument.Load(fileName).Root.Elements("Column")
            Dim column = Find(saved.Attribute("Name")?.Value)
            If column Is Nothing Then Continue For
            Columns.Remove(column)
            Columns.Insert(position, column)
            position += 1
            column.Width = If(CType(saved.Attribute("Width"), Integer?), column.Width)
            column.Visible = If(CType(saved.Attribute("Visible"), Boolean?), column.Visible) OrElse Not column.CanBeHidden
        Next
    End Sub

    ''' <summary>Writes the order, widths and visibility of the columns to the file.</summary>
    Public Sub Save()
        If String.IsNullOrEmpty(_fileName) OrElse Columns.Count = 0 Then Return
        ReadFromList()
        Dim folder = Path.GetDirectoryName(Path.GetFullPath(_fileName))
        If Not Directory.Exists(folder) Then Directory.CreateDirectory(folder)
        Dim root As New XElement("Columns", Columns.Select(Function(c) New XElement("Column", New XAttribute("Name", c.Name), New XAttribute("Width", c.Width), New XAttribute("Visible", c.Visible))))
        root.Save(_fileName)
    End Sub

    ''' <summary>Rebuilds the list's columns: the visible ones, in order.</summary>
    Public Sub DisplayColumns()
        If Columns.Count = 0 AndAlso DefaultColumns.Count > 0 Then Columns = DefaultColumns.Select(Function(c) c.Clone()).ToList()
        _listView.BeginUpdate()
        _listView.Columns.Clear()
        For Each column In Columns.Where(Function(c) c.Visible)
            _listView.Columns.Add(New ColumnHeader With {.Name = column.Name, .Text = column.Text, .Width = column.Width, .TextAlign = column.TextAlign})
        Next
        _listView.EndUpdate()
    End Sub

    ''' <summary>Takes a column's new width from the list.</summary>
    Public Sub UpdateColumn(column As ColumnHeader)
        Dim match = Find(column.Name)
        If match IsNot Nothing Then match.Width = column.Width
    End Sub

    ''' <summary>Takes the widths and the (dragged) display order of the shown columns from the list.</summary>
    Private Sub ReadFromList()
        Dim shown As New List(Of Column)
        Dim headers = _listView.Columns.Cast(Of ColumnHeader)().OrderBy(Function(h) h.DisplayIndex)
        For Each header In headers
            Dim column = Find(header.Name)
            If column Is Nothing OrElse Not column.Visible Then Continue For
            column.Width = header.Width
            shown.Add(column)
        Next
        ' The shown columns take the slots that shown columns held, in the list's order.
        Dim n = 0
        For i = 0 To Columns.Count - 1
            If shown.Contains(Columns(i)) Then Columns(i) = shown(n) : n += 1
        Next
    End Sub

    Private Function Find(name As String) As Column
        Return Columns.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' Lets the user tick, order and size the columns. On OK the list is rebuilt and the file saved.
    ''' </summary>
    Public Function ShowDialog(owner As IWin32Window) As DialogResult
        ReadFromList()
        Dim working = Columns.Select(Function(c) c.Clone()).ToList()
        Using form As New Form With {.Text = "Columns", .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False,
                                     .ShowInTaskbar = False, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(360, 300), .Font = SystemFonts.MessageBoxFont}
            Dim list As New CheckedListBox With {.Location = New Point(12, 12), .Size = New Size(230, 180), .CheckOnClick = True, .IntegralHeight = False}
            Dim up As New Button With {.Text = "Move &Up", .Location = New Point(252, 12), .Size = New Size(96, 24)}
            Dim down As New Button With {.Text = "Move &Down", .Location = New Point(252, 42), .Size = New Size(96, 24)}
            Dim widthLabel As New Label With {.Text = "&Width:", .Location = New Point(252, 80), .AutoSize = True}
            Dim width As New NumericUpDown With {.Location = New Point(252, 98), .Width = 96, .Minimum = 0, .Maximum = 2000}
            Dim description As New Label With {.Location = New Point(12, 200), .Size = New Size(336, 52), .ForeColor = SystemColors.GrayText}
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(192, 264), .Size = New Size(75, 24)}
            Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(273, 264), .Size = New Size(75, 24)}
            form.Controls.AddRange(New Control() {list, up, down, widthLabel, width, description, ok, cancel})
            form.AcceptButton = ok
            form.CancelButton = cancel

            For Each column In working
                list.Items.Add(column, column.Visible)
            Next
            Dim selected = Function() TryCast(list.SelectedItem, Column)
            Dim refreshControls = Sub()
                                      Dim c = selected()
                                      up.Enabled = list.SelectedIndex > 0
                                      down.Enabled = list.SelectedIndex >= 0 AndAlso list.SelectedIndex < list.Items.Count - 1
                                      width.Enabled = c IsNot Nothing
                                      If c IsNot Nothing Then width.Value = Math.Max(width.Minimum, Math.Min(width.Maximum, c.Width))
                                      description.Text = If(c IsNot Nothing, c.Description, "")
                                  End Sub
            Dim move = Sub(offset As Integer)
                           Dim i = list.SelectedIndex
                           Dim checked = list.GetItemChecked(i)
                           Dim item = list.Items(i)
                           list.Items.RemoveAt(i)
                           list.Items.Insert(i + offset, item)
                           list.SetItemChecked(i + offset, checked)
                           list.SelectedIndex = i + offset
                       End Sub
            AddHandler list.SelectedIndexChanged, Sub() refreshControls()
            AddHandler list.ItemCheck, Sub(s, e)
                                           If e.NewValue = CheckState.Unchecked AndAlso Not DirectCast(list.Items(e.Index), Column).CanBeHidden Then e.NewValue = CheckState.Checked
                                       End Sub
            AddHandler up.Click, Sub() move(-1)
            AddHandler down.Click, Sub() move(1)
            AddHandler width.ValueChanged, Sub()
                                               Dim c = selected()
                                               If c IsNot Nothing Then c.Width = CInt(width.Value)
                                           End Sub
            If list.Items.Count > 0 Then list.SelectedIndex = 0
            refreshControls()

            Dim result = form.ShowDialog(owner)
            If result = DialogResult.OK Then
                Columns = list.Items.Cast(Of Column)().ToList()
                For i = 0 To list.Items.Count - 1
                    Columns(i).Visible = list.GetItemChecked(i)
                Next
                DisplayColumns()
                Save()
            End If
            Return result
        End Using
    End Function

    ''' <summary>Saves the columns.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Save()
        GC.SuppressFinalize(Me)
    End Sub

End Class
