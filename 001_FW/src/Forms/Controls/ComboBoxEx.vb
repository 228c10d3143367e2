Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Forms.Controls
''' <summary>
''' A drop-down list whose items carry a key, data, an image and an info text. Separator items
''' head groups and cannot be selected.
''' </summary>
Public Class ComboBoxEx
    Inherits ComboBox

#Region "Enums"
    Public Enum ComboBoxStyleFlag
        DropDownList
        Flat
        Info
        RoundedCorners
    End Enum

    ''' <summary>
    ''' The drawing code treats TextOnly apart, colouring only the text. Every other value fills the
    ''' selected row.
    ''' </summary>
    Public Enum HighlightStyleFlag
        [Default]
        Colors
        Hover
        Solid
        TextOnly
        VS2012Colors
    End Enum

    Public Enum MetroBorder
        None
        All
    End Enum
#End Region

#Region "Items"
    ''' <summary>Base of every entry in the list.</summary>
    Public MustInherit Class ComboBoxExBaseItem
        ''' <summary>
        ''' Defaults to "" so the text comparisons and ToString don't see Nothing unless it is set
        ''' so.
        ''' </summary>
        Public Property Text As String = ""
        Public Property Image As Image
        Public Property Data As Object
        Public Property Key As String = ""
        Public Property Info As String = ""
        ''' <summary>
        ''' Empty means the item is drawn in the control's ForeColor.
        ''' </summary>
        Public Property ForeColor As Color = Color.Empty

        ''' <summary>
        ''' The base ComboBox shows and matches items by ToString.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return Me.Text
        End Function
    End Class

    Public Class ComboBoxExItem
        Inherits ComboBoxExBaseItem

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Sub New(text As String, image As Image, data As Object)
            Me.New(text)
            Me.Image = image
            Me.Data = data
        End Sub
    End Class

    ''' <summary>A group heading; never selected.</summary>
    Public Class ComboBoxExItemSeparator
        Inherits ComboBoxExBaseItem

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            Me.Text = text
        End Sub

        Public Sub New(text As String, image As Image)
            Me.Text = text
            Me.Image = image
        End Sub
    End Class

    ''' <summary>The item list of a <see cref="ComboBoxEx"/>.</summary>
    Public Class ComboBoxExItemCollection
        Implements IEnumerable

        ''' <summary>
        ''' Holds no items itself: every member forwards to the owner's base ObjectCollection, so
        ''' this list and MyBase.Items always hold the same items.
        ''' </summary>
        Private ReadOnly _owner As ComboBoxEx

        Friend Sub New(owner As ComboBoxEx)
            _owner = owner
        End Sub

        Private ReadOnly Property Inner As ObjectCollection
            Get
                Return _owner.BaseItems
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return Inner.Count
            End Get
        End Property

        ''' <summary>The item at index, or Nothing when the index is out of range.</summary>
        Default Public ReadOnly Property Item(index As Integer) As Object
            Get
                ' Out of range gives Nothing here, while RemoveAt passes the index on unchecked to
                ' the base collection.
                Return If(index >= 0 AndAlso index < Inner.Count, Inner(index), Nothing)
            End Get
        End Property

        ''' <summary>
        ''' Separators are added through this overload too. The item itself is returned so the typed
        ''' overloads below can cast it back.
        ''' </summary>
        Public Function Add(item As ComboBoxExBaseItem) As ComboBoxExBaseItem
            Inner.Add(item)
            Return item
        End Function

        Public Function Add(text As String) As ComboBoxExItem
            ' The cast cannot fail, because Add returns the very item it was given.
            Return DirectCast(Add(New ComboBoxExItem(text)), ComboBoxExItem)
        End Function

        ''' <summary>
        ''' Data comes first: Add("a", "b") takes "a" as data and "b" as text.
        ''' </summary>
        Public Function Add(data As Object, text As String) As ComboBoxExItem
            Return Add(data, text, Nothing, "")
        End Function

        Public Function Add(data As Object, text As String, image As Image) As ComboBoxExItem
            Return Add(data, text, image, "")
        End Function

        Public Function Add(data As Object, text As String, image As Image, info As String) As ComboBoxExItem
            Return DirectCast(Add(New ComboBoxExItem(text, image, data) With {.Info = info}), ComboBoxExItem)
        End Function

        ''' <summary>
        ''' Two strings and an image pick this overload over (Object, String, Image) because String
        ''' is more specific, so the second string becomes Key, not text.
        ''' </summary>
        Public Function Add(text As String, key As String, image As Image) As ComboBoxExItem
            Return DirectCast(Add(New ComboBoxExItem(text, image, Nothing) With {.Key = key}), ComboBoxExItem)
        End Function

        Public Function Add(text As String, image As Image, foreColor As Color, data As Object) As ComboBoxExItem
            Return DirectCast(Add(New ComboBoxExItem(text, image, data) With {.ForeColor = foreColor}), ComboBoxExItem)
        End Function

        Public Sub Clear()
            Inner.Clear()
        End Sub

        Public Sub Remove(item As Object)
            Inner.Remove(item)
        End Sub

        Public Sub RemoveAt(index As Integer)
            Inner.RemoveAt(index)
        End Sub

        Public Function IndexOf(item As Object) As Integer
            Return Inner.IndexOf(item)
        End Function

        Public Function Contains(item As Object) As Boolean
            Return Inner.Contains(item)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Inner.GetEnumerator()
        End Function
    End Class

    Public Class SelectedItemChangedEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' Shadows EventArgs.Empty with an instance whose NewItem is Nothing.
        ''' </summary>
        Public Shared Shadows ReadOnly Empty As New SelectedItemChangedEventArgs(Nothing)

        Public Sub New(newItem As Object)
            Me.NewItem = newItem
        End Sub

        Public ReadOnly Property NewItem As Object
    End Class
#End Region

    Public Event SelectedItemChanged(sender As Object, e As SelectedItemChangedEventArgs)

    Private ReadOnly _items As ComboBoxExItemCollection
    ''' <summary>
    ''' The item last reported by SelectedItemChanged. Comparing against it keeps the event from
    ''' repeating for the same item.
    ''' </summary>
    Private _lastItem As Object
    Private Shared _transparent16 As Image

    Public Sub New()
        _items = New ComboBoxExItemCollection(Me)
        ' OwnerDrawVariable makes OnMeasureItem run for each item, so separators can be given
        ' their own heights. DropDownList keeps the user from typing text.
        Me.DrawMode = DrawMode.OwnerDrawVariable
        Me.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Sub

#Region "Properties"
    Public Property ComboBoxStyle As ComboBoxStyleFlag = ComboBoxStyleFlag.DropDownList
    Public Property HighlightStyle As HighlightStyleFlag = HighlightStyleFlag.Default
    ''' <summary>
    ''' Empty means SystemColors.Highlight is used.
    ''' </summary>
    Public Property HighlightOverrideColor As Color = Color.Empty
    ''' <summary>
    ''' Drop-down rows get a horizontal gradient between these two colours; if either is Empty, the
    ''' default background is drawn.
    ''' </summary>
    Public Property DropDownBackStartColor As Color = SystemColors.Window
    Public Property DropDownBackEndColor As Color = SystemColors.Window
    Public Property BorderMetro As MetroBorder = MetroBorder.None

    Private _cueBanner As String = ""
    ''' <summary>Grey text shown while nothing is selected.</summary>
    <DefaultValue("")>
    Public Property CueBanner As String
        Get
            Return _cueBanner
        End Get
        Set(value As String)
            ' Nothing is stored as "", so the drawing code only needs to test against "".
            _cueBanner = If(value, "")
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base Items with the typed wrapper, hidden from the designer so it is not
    ''' serialized.
    ''' </summary>
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(False)>
    Public Shadows ReadOnly Property Items As ComboBoxExItemCollection
        Get
            Return _items
        End Get
    End Property

    ''' <summary>
    ''' Lets the item collection reach the base list that it wraps.
    ''' </summary>
    Friend ReadOnly Property BaseItems As ObjectCollection
        Get
            Return MyBase.Items
        End Get
    End Property

    ''' <summary>Data of the selected item, or Nothing.</summary>
    <Browsable(False)>
    Public ReadOnly Property SelectedItemData As Object
        Get
            Dim item = TryCast(Me.SelectedItem, ComboBoxExBaseItem)
            ' Also Nothing when the selected entry is not a ComboBoxExBaseItem.
            Return If(item IsNot Nothing, item.Data, Nothing)
        End Get
    End Property

    <Browsable(False)>
    Public ReadOnly Property TransparentImage As Image
        Get
            Return GetTransparentImage16
        End Get
    End Property

    ''' <summary>A shared, fully transparent 16x16 image (keeps texts aligned).</summary>
    Public Shared ReadOnly Property GetTransparentImage16 As Image
        Get
            ' Made on first use and then shared by every ComboBoxEx.
            If _transparent16 Is Nothing Then _transparent16 = GetTransparentImageBySize(16, 16)
            Return _transparent16
        End Get
    End Property

    Public Shared Function GetTransparentImageBySize(width As Integer, height As Integer) As Image
        ' Sizes below 1 are raised to 1, since a Bitmap cannot have a zero size.
        Dim bmp As New Bitmap(Math.Max(1, width), Math.Max(1, height))
        Using g = Graphics.FromImage(bmp)
            g.Clear(Color.Transparent)
        End Using
        Return bmp
    End Function
#End Region

#Region "Methods"
    ''' <summary>Selects the first item whose Data equals data, else the item at defaultIndex (-1: none).</summary>
    Public Sub SelectItemByData(data As Object, Optional defaultIndex As Integer = -1)
        ' Items whose Data is Nothing never match, so a search for Nothing always falls back to
        ' defaultIndex.
        SelectIndexOr(FindIndex(Function(i) i.Data IsNot Nothing AndAlso i.Data.Equals(data)), defaultIndex)
    End Sub

    ''' <summary>Selects the first item whose Key equals key, else the item at defaultIndex.</summary>
    Public Sub SelectItemByKey(key As String, Optional defaultIndex As Integer = -1)
        ' Ordinal and case-insensitive: "ABC" finds an item keyed "abc".
        SelectIndexOr(FindIndex(Function(i) String.Equals(i.Key, key, StringComparison.OrdinalIgnoreCase)), defaultIndex)
    End Sub

    ''' <summary>Selects the item with this text, else the one with defaultText, else none.</summary>
    Public Sub SelectItemByText(text As String, Optional defaultText As String = "")
        Dim index = FindIndex(Function(i) i.Text = text)
        ' With the default defaultText of "", the fallback finds the first non-separator item
        ' whose text is empty.
        If index < 0 Then index = FindIndex(Function(i) i.Text = defaultText)
        SelectIndexOr(index, -1)
    End Sub

    Public Function ContainsItem(text As String) As Boolean
        Return FindIndex(Function(i) i.Text = text) >= 0
    End Function

    Public Function GetLastItem() As ComboBoxExItem
        ' Nothing when the list is empty, or when its last entry is a separator or some other
        ' type.
        Return If(MyBase.Items.Count > 0, TryCast(MyBase.Items(MyBase.Items.Count - 1), ComboBoxExItem), Nothing)
    End Function

    Public Sub RemoveSelectedItem()
        If Me.SelectedItem IsNot Nothing Then MyBase.Items.Remove(Me.SelectedItem)
    End Sub

    Public Sub SelectLastItem()
        ' Walks back past trailing separators. With only separators, or no items at all, nothing
        ' is selected.
        For i = MyBase.Items.Count - 1 To 0 Step -1
            If TypeOf MyBase.Items(i) IsNot ComboBoxExItemSeparator Then Me.SelectedIndex = i : Return
        Next
        Me.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Separators and entries that are not ComboBoxExBaseItem are skipped, so no lookup ever lands
    ''' on a heading.
    ''' </summary>
    Private Function FindIndex(match As Func(Of ComboBoxExBaseItem, Boolean)) As Integer
        For i = 0 To MyBase.Items.Count - 1
            Dim item = TryCast(MyBase.Items(i), ComboBoxExBaseItem)
            If item IsNot Nothing AndAlso TypeOf item IsNot ComboBoxExItemSeparator AndAlso match(item) Then Return i
        Next
        Return -1
    End Function

    Private Sub SelectIndexOr(index As Integer, defaultIndex As Integer)
        ' A default at or beyond Count becomes -1 (no selection). A default that points at a
        ' separator is moved on by OnSelectedIndexChanged.
        If index < 0 Then index = If(defaultIndex < MyBase.Items.Count, defaultIndex, -1)
        Me.SelectedIndex = index
    End Sub
#End Region

#Region "Overrides"
    ''' <summary>
    ''' Setting SelectedIndex on a separator re-enters this method with the new index. The Return
    ''' keeps the separator out of the base event and out of SelectedItemChanged. Example: for [Sep,
    ''' A, Sep], picking index 2 finds nothing after it, goes back to 1 and selects A; a list of
    ''' only separators ends at -1.
    ''' </summary>
    Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
        ' A separator cannot be chosen: the next item (or, at the end, the previous one) is taken.
        If TypeOf Me.SelectedItem Is ComboBoxExItemSeparator Then
            Dim i = Me.SelectedIndex
            Dim target = -1
            For j = i + 1 To MyBase.Items.Count - 1
                If TypeOf MyBase.Items(j) IsNot ComboBoxExItemSeparator Then target = j : Exit For
            Next
            If target < 0 Then
                For j = i - 1 To 0 Step -1
                    If TypeOf MyBase.Items(j) IsNot ComboBoxExItemSeparator Then target = j : Exit For
                Next
            End If
            Me.SelectedIndex = target
            Return
        End If
        MyBase.OnSelectedIndexChanged(e)
        ' Compared by reference, so setting the same item again, or coming back to it after the
        ' separator redirect, raises nothing.
        If Me.SelectedItem IsNot _lastItem Then
            _lastItem = Me.SelectedItem
            RaiseEvent SelectedItemChanged(Me, New SelectedItemChangedEventArgs(_lastItem))
        End If
    End Sub

    Protected Overrides Sub OnMeasureItem(e As MeasureItemEventArgs)
        MyBase.OnMeasureItem(e)
        Dim sep = If(e.Index >= 0 AndAlso e.Index < MyBase.Items.Count, TryCast(MyBase.Items(e.Index), ComboBoxExItemSeparator), Nothing)
        ' Base height is the font height, at least 16. Normal rows add 2, titled separators add 6,
        ' and untitled ones lose 8 to become a thin divider. With a 15-pixel font that gives 18,
        ' 22 and 8.
        e.ItemHeight = Math.Max(Me.Font.Height, 16) + If(sep IsNot Nothing, If(sep.Text = "", -8, 6), 2)
    End Sub

    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        Dim g = e.Graphics
        Dim bounds = e.Bounds
        ' ComboBoxEdit is set when the closed box's edit area is drawn rather than a drop-down
        ' row.
        Dim isEdit = (e.State And DrawItemState.ComboBoxEdit) = DrawItemState.ComboBoxEdit
        ' An index of -1 means nothing is selected. The cue banner is drawn only in the edit area,
        ' never in the list.
        If e.Index < 0 OrElse e.Index >= MyBase.Items.Count Then
            e.DrawBackground()
            If isEdit AndAlso _cueBanner <> "" Then TextRenderer.DrawText(g, _cueBanner, Me.Font, bounds, SystemColors.GrayText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            Return
        End If

        Dim obj = MyBase.Items(e.Index)
        Dim item = TryCast(obj, ComboBoxExBaseItem)
        ' Entries that are not ComboBoxExBaseItem fall back to the base ComboBox's display text.
        Dim text = If(item IsNot Nothing, item.Text, Me.GetItemText(obj))

        If TypeOf item Is ComboBoxExItemSeparator Then
            g.FillRectangle(SystemBrushes.Control, bounds)
            Dim x = bounds.Left + 2
            ' The image is drawn at 16x16 and centred vertically, and the text is moved 20 pixels
            ' right to make room for it.
            If item.Image IsNot Nothing Then g.DrawImage(item.Image, x, bounds.Top + (bounds.Height - 16) \ 2, 16, 16) : x += 20
            Using f As New Font(Me.Font, FontStyle.Bold)
                TextRenderer.DrawText(g, text, f, New Rectangle(x, bounds.Top, bounds.Right - x, bounds.Height), SystemColors.GrayText, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End Using
            ' A line along the bottom edge marks where the group begins.
            g.DrawLine(SystemPens.ControlDark, bounds.Left, bounds.Bottom - 1, bounds.Right, bounds.Bottom - 1)
            Return
        End If

        Dim selected = (e.State And DrawItemState.Selected) = DrawItemState.Selected
        Dim foreColor = If(item IsNot Nothing AndAlso Not item.ForeColor.IsEmpty, item.ForeColor, Me.ForeColor)
        ' Disabled items turn grey, but a filled selection below still switches the text to
        ' HighlightText.
        If Not Me.Enabled Then foreColor = SystemColors.GrayText
        If selected AndAlso HighlightStyle <> HighlightStyleFlag.TextOnly Then
            Using b As New SolidBrush(If(HighlightOverrideColor.IsEmpty, SystemColors.Highlight, HighlightOverrideColor))
                g.FillRectangle(b, bounds)
            End Using
            foreColor = SystemColors.HighlightText
        ElseIf Not isEdit AndAlso Not DropDownBackStartColor.IsEmpty AndAlso Not DropDownBackEndColor.IsEmpty AndAlso bounds.Width > 0 AndAlso bounds.Height > 0 Then
            Using b As New LinearGradientBrush(bounds, DropDownBackStartColor, DropDownBackEndColor, LinearGradientMode.Horizontal)
                g.FillRectangle(b, bounds)
            End Using
        Else
            e.DrawBackground()
        End If
        ' TextOnly leaves the normal background and shows the selection through the text colour
        ' alone.
        If selected AndAlso HighlightStyle = HighlightStyleFlag.TextOnly Then foreColor = SystemColors.Highlight

        Dim left = bounds.Left + 2
        If item IsNot Nothing AndAlso item.Image IsNot Nothing Then
            g.DrawImage(item.Image, left, bounds.Top + (bounds.Height - 16) \ 2, 16, 16)
            left += 20
        End If
        Dim textRect As New Rectangle(left, bounds.Top, bounds.Right - left, bounds.Height)
        ' The info text is right-aligned in the same rectangle as the label, only in the list, and
        ' grey unless the row is selected.
        If item IsNot Nothing AndAlso item.Info <> "" AndAlso Not isEdit Then
            TextRenderer.DrawText(g, item.Info, Me.Font, textRect, If(selected, foreColor, SystemColors.GrayText), TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
        End If
        TextRenderer.DrawText(g, text, Me.Font, textRect, foreColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
    End Sub
#End Region

End Class
End Namespace
