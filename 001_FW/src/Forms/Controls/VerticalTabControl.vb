Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace Forms.Controls
''' <summary>
''' A tab control with its tabs stacked on the left. Its direct children are the tab strip, an
''' inner panel framing the page area, and the pages, of which only the active one is shown.
''' </summary>
Public Class VerticalTabControl
    Inherits Control

    ''' <summary>
    ''' Gap above and below the tab strip and the inner panel, and to the right of the panel.
    ''' </summary>
    Private Const Margin8 As Integer = 8

    ''' <summary>The pages in tab order.</summary>
    Public Class VerticalTabPageCollection
        Inherits Collection(Of VerticalTabPage)

        ''' <summary>
        ''' The owning control is notified of every insert and removal, so its child controls follow
        ''' the collection.
        ''' </summary>
        Private ReadOnly _owner As VerticalTabControl

        Friend Sub New(owner As VerticalTabControl)
            _owner = owner
        End Sub

        ''' <summary>
        ''' Pages already in the collection are skipped. This includes repeats within the same
        ''' array, because Contains sees pages added earlier in the loop.
        ''' </summary>
        Public Sub AddRange(pages As VerticalTabPage())
            For Each page In pages
                If Not Me.Contains(page) Then Me.Add(page)
            Next
        End Sub

        ''' <summary>
        ''' Add and Insert both arrive here, so every new page is parented, hidden and laid out by
        ''' PageAdded once it is in the list.
        ''' </summary>
        Protected Overrides Sub InsertItem(index As Integer, item As VerticalTabPage)
            MyBase.InsertItem(index, item)
            _owner.PageAdded(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            ' The page is read before removal because PageRemoved needs it after its index is
            ' gone.
            Dim page = Me(index)
            MyBase.RemoveItem(index)
            _owner.PageRemoved(page)
        End Sub
    End Class

    Public Class ActiveVerticalTabPageChangedEventArgs
        Inherits EventArgs

        Public Sub New(oldTab As VerticalTabPage, newTab As VerticalTabPage)
            Me.OldTab = oldTab
            Me.NewTab = newTab
        End Sub

        Public ReadOnly Property OldTab As VerticalTabPage
        Public ReadOnly Property NewTab As VerticalTabPage
    End Class

    Public Event ActiveVerticalTabPageChanged(sender As Object, e As ActiveVerticalTabPageChangedEventArgs)

    ''' <summary>
    ''' A bordered panel framing the page area. The pages are children of this control, not of the
    ''' panel.
    ''' </summary>
    Friend ReadOnly innerPanel As New Panel With {.BackColor = SystemColors.Window}
    Private ReadOnly _tabs As New VerticalTabControlTabs()
    Private ReadOnly _pages As VerticalTabPageCollection
    Private _active As VerticalTabPage
    ''' <summary>
    ''' The wanted page index. It is kept even when out of range, so PageAdded can activate that
    ''' page once enough pages exist.
    ''' </summary>
    Private _pageIndex As Integer
    Private _tabStripBackColor As Color = SystemColors.Control
    Private _selectedTabStartBackColor As Color = SystemColors.Window
    Private _selectedTabEndBackColor As Color = SystemColors.Window

    Public Sub New()
        _pages = New VerticalTabPageCollection(Me)
        Me.SetStyle(ControlStyles.ContainerControl Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        AddHandler innerPanel.Paint, Sub(s, e) e.Graphics.DrawRectangle(SystemPens.ActiveBorder, 0, 0, innerPanel.Width - 1, innerPanel.Height - 1)
        Me.Controls.Add(_tabs)
        Me.Controls.Add(innerPanel)
        ' Lays out the strip and the panel once for the initial size.
        Refresh2()
    End Sub

#Region "Pages"
    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property Pages As VerticalTabPageCollection
        Get
            Return _pages
        End Get
    End Property

    ''' <summary>The same collection as <see cref="Pages"/>.</summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public ReadOnly Property TabPages As VerticalTabPageCollection
        Get
            Return _pages
        End Get
    End Property

    ''' <summary>Index of the active page (set before the pages exist, it picks the first one shown).</summary>
    Public Property PageIndex As Integer
        Get
            ' Before any page is active, this returns the stored wish rather than -1.
            Return If(_active IsNot Nothing, _pages.IndexOf(_active), _pageIndex)
        End Get
        Set(value As Integer)
            _pageIndex = value
            ' Out-of-range values only store the wish. Example: PageIndex = 2 with no pages stores
            ' 2; the third page added makes Count 3 > 2, and that page is activated.
            If value >= 0 AndAlso value < _pages.Count Then ActivatePage(_pages(value))
        End Set
    End Property

    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property ActiveVerticalTabPage As VerticalTabPage
        Get
            Return _active
        End Get
        Set(value As VerticalTabPage)
            ActivatePage(value)
        End Set
    End Property

    Private Sub PageAdded(page As VerticalTabPage)
        If page.Parent IsNot Me Then Me.Controls.Add(page)
        ' New pages start hidden, and only ActivatePage shows a page.
        page.Visible = False
        page.RepositionInParent()
        If _active Is Nothing Then
            ' A negative wish still picks the first page, since Count > -1 holds and Math.Max
            ' clamps the index to 0.
            If _pages.Count > _pageIndex Then ActivatePage(_pages(Math.Max(0, _pageIndex)))
        End If
        MeasureTabs()
    End Sub

    Private Sub PageRemoved(page As VerticalTabPage)
        If page.Parent Is Me Then Me.Controls.Remove(page)
        If page Is _active Then
            ' Cleared first so that no removed page stays active when no pages are left, and the
            ' next change event reports its old tab as Nothing.
            _active = Nothing
            If _pages.Count > 0 Then ActivatePage(_pages(0))
        End If
        MeasureTabs()
    End Sub

    ''' <summary>Shows page, hides the others and raises ActiveVerticalTabPageChanged.</summary>
    Public Sub ActivatePage(page As VerticalTabPage)
        ' Null, the page already active, or a page not in Pages is ignored, so no event fires for
        ' them.
        If page Is Nothing OrElse page Is _active OrElse Not _pages.Contains(page) Then Return
        Dim old = _active
        _active = page
        _pageIndex = _pages.IndexOf(page)
        page.RepositionInParent()
        page.Visible = True
        page.BringToFront()
        ' Every other page is hidden, so only the activated page stays shown.
        For Each other In _pages
            If other IsNot page Then other.Visible = False
        Next
        _tabs.Invalidate()
        ' Focus moves into the new page only when the tab strip or the old page had it. Switching
        ' from code therefore leaves focus elsewhere alone.
        If _tabs.ContainsFocus OrElse (old IsNot Nothing AndAlso old.ContainsFocus) Then page.SelectFirstControl()
        ' Raised last, after visibility, tab painting and focus have all changed.
        RaiseEvent ActiveVerticalTabPageChanged(Me, New ActiveVerticalTabPageChangedEventArgs(old, page))
    End Sub

    Public Sub SelectFirstTabPage()
        If _pages.Count > 0 Then ActivatePage(_pages(0))
    End Sub

    Public Sub SelectLastTabPage()
        If _pages.Count > 0 Then ActivatePage(_pages(_pages.Count - 1))
    End Sub

    Public Sub SelectNextTabPage()
        ' With no active page IndexOf gives -1, so this activates the first page, if there is one.
        Dim i = _pages.IndexOf(_active)
        If i + 1 < _pages.Count Then ActivatePage(_pages(i + 1))
    End Sub

    Public Sub SelectPreviousTabPage()
        ' With no active page i is -1, and nothing happens.
        Dim i = _pages.IndexOf(_active)
        If i > 0 Then ActivatePage(_pages(i - 1))
    End Sub
#End Region

#Region "Colours"
    Public Property TabStripBackColor As Color
        Get
            Return _tabStripBackColor
        End Get
        Set(value As Color)
            _tabStripBackColor = value
            _tabs.Invalidate()
        End Set
    End Property

    Public Property SelectedTabStartBackColor As Color
        Get
            Return _selectedTabStartBackColor
        End Get
        Set(value As Color)
            _selectedTabStartBackColor = value
            _tabs.Invalidate()
        End Set
    End Property

    Public Property SelectedTabEndBackColor As Color
        Get
            Return _selectedTabEndBackColor
        End Get
        Set(value As Color)
            _selectedTabEndBackColor = value
            _tabs.Invalidate()
        End Set
    End Property
#End Region

#Region "Layout"
    ''' <summary>Has the tab strip measure its tabs again (after a title, text or image changed).</summary>
    Friend Sub MeasureTabs()
        _tabs.MeasureButtons()
    End Sub

    ''' <summary>Lays out the strip, the inner panel and the pages for the strip's current width.</summary>
    Friend Sub Refresh2()
        ' Example: a 400x300 client with a 120-wide strip puts the strip at (0,8) sized 120x284.
        ' The panel starts at x 119 and is 400-120+1-8 = 273 wide, ending 8 px from the right. The
        ' one-pixel overlap lets the panel's border meet the strip.
        Dim height = Math.Max(0, Me.ClientSize.Height - Margin8 * 2)
        _tabs.SetBounds(0, Margin8, _tabs.Width, height)
        innerPanel.SetBounds(_tabs.Right - 1, Margin8, Math.Max(0, Me.ClientSize.Width - _tabs.Right + 1 - Margin8), height)
        For Each page In _pages
            ' Pages follow the new panel bounds.
            page.RepositionInParent()
        Next
        _tabs.Invalidate()
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        Refresh2()
    End Sub

    Protected Overrides Sub OnFontChanged(e As EventArgs)
        MyBase.OnFontChanged(e)
        ' Tab sizes depend on the font, so they are measured again.
        MeasureTabs()
    End Sub
#End Region

End Class
End Namespace
