' Draws and drives the vertical strip of tab buttons inside a VerticalTabControl parent, with one
' fixed-height row per tab page. MeasureButtons sets a flag so the next OnPaint sizes the strip to
' the widest title and rebuilds buttonAreas. buttonAreas holds the per-page hit rectangles that
' mouse handling and the selection lookup then reuse. Mouse movement tracks the hovered row, a
' left click activates that row's page through the parent, and the keys and the wheel step through
' pages with the parent's selection methods. Painting clears to the parent's strip color, then
' draws the right border line, an optional hover fill, the inactive rows and finally the active
' row on top.
Imports FW.ExtensionMethods
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Xml.Serialization

Namespace Forms.Controls
<System.ComponentModel.ToolboxItem(False), _
XmlType("VellaZa.Framework.Forms.Controls.Metro.VerticalTabControlTabs") _
> _
Partial Friend Class VerticalTabControlTabs
    ''' <summary>
    ''' Row under the cursor, taken from buttonAreas, or Nothing when the mouse is outside every
    ''' row. It is compared by reference to decide whether a repaint is needed.
    ''' </summary>
    Private hover As TabRectangle
    ''' <summary>
    ''' Row of the parent's active page, looked up again at the start of every paint.
    ''' </summary>
    Private selected As TabRectangle
    ''' <summary>
    ''' Holds one entry per tab page in TabPages order and is rebuilt only in the measuring pass of
    ''' OnPaint. Row i covers y from i * TabHeight to (i + 1) * TabHeight.
    ''' </summary>
    Private buttonAreas As List(Of TabRectangle) = New List(Of TabRectangle)
    Private tabStringFormat As StringFormat
    Private _tabHeight As Integer = 32
    Private _selectedTabBackColor As Color = Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(233, Byte), Integer))
    Private _selectedTabBackBrush As Brush = New SolidBrush(Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(233, Byte), Integer)))

    Private _selectedTabStartBackColor As Color = SystemColors.Control
    Private _selectedTabEndBackColor As Color = SystemColors.Control
    Private _selectedTabColor As Color = Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(233, Byte), Integer))
    Private _selectedTabBrush As Brush = New SolidBrush(Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(139, Byte), Integer), CType(CType(233, Byte), Integer)))
    Private _unselectedTextForeColor As Color = SystemColors.ControlDark
    Private _unselectedTextForeBrush As Brush = New SolidBrush(_unselectedTextForeColor)
    Private _backColor As Color = System.Drawing.SystemColors.Control
    Private _backBrush As Brush = New SolidBrush(_backColor)
    Private _foreColor As Color = System.Drawing.SystemColors.ControlText
    Private _foreBrush As Brush = New SolidBrush(_foreColor)
    Private _borderColor As Color = System.Drawing.SystemColors.ActiveBorder
    Private _borderPen As Pen = New Pen(System.Drawing.SystemColors.ActiveBorder)
    Private _hoverTabBackColor As Color = Color.Empty
    Private _hoverTabBackBrush As Brush = Brushes.Transparent

    < _
   Category("Appearance"), _
   Description(""), _
   Browsable(True), _
   DefaultValue(32) _
   > _
    Public Property TabHeight() As Integer
        Get
            Return _tabHeight
        End Get
        Set
            ' Rows already in buttonAreas keep their old height until MeasureButtons runs again;
            ' only the drawing picks up the new value at once.
            _tabHeight = Value
            Refresh()
        End Set
    End Property

    < _
    Category("Appearance"), _
    Description(""), _
    Browsable(True), _
    DefaultValue(GetType(Color), "106,139,233") _
    > _
    Public Property SelectedTabBackColor() As Color
        Get
            Return _selectedTabBackColor
        End Get
        Set
            _selectedTabBackColor = Value
            ' Each color setter rebuilds its brush next to the color, so painting never has to
            ' create one.
            _selectedTabBackBrush = New SolidBrush(_selectedTabBackColor)
            Refresh()
        End Set
    End Property

    < _
    Category("Appearance"), _
    Description(""), _
    Browsable(True), _
    DefaultValue(GetType(Color), "Control") _
    > _
    Public Property SelectedTabStartBackColor() As Color
        Get
            Return _selectedTabStartBackColor
        End Get
        Set
            _selectedTabStartBackColor = Value
            Refresh()
        End Set
    End Property

    < _
    Category("Appearance"), _
    Description(""), _
    Browsable(True), _
    DefaultValue(GetType(Color), "Control") _
    > _
    Public Property SelectedTabEndBackColor() As Color
        Get
            Return _selectedTabEndBackColor
        End Get
        Set
            _selectedTabEndBackColor = Value
            Refresh()
        End Set
    End Property

    < _
   Category("Appearance"), _
   Description(""), _
   Browsable(True), _
   DefaultValue(GetType(Color), "106,139,233") _
   > _
    Public Property SelectedTabColor() As Color
        Get
            Return _selectedTabColor
        End Get
        Set
            _selectedTabColor = Value
            _selectedTabBrush = New SolidBrush(_selectedTabColor)
            Refresh()
        End Set
    End Property

    < _
    Category("Appearance"), _
    Description(""), _
    Browsable(True), _
    DefaultValue(GetType(SystemColors), "ControlDark") _
    > _
    Public Property UnselectedTextForeColor() As Color
        Get
            Return _unselectedTextForeColor
        End Get
        Set
            _unselectedTextForeColor = Value
            _unselectedTextForeBrush = New SolidBrush(_unselectedTextForeColor)
            Refresh()
        End Set
    End Property

    < _
    Category("Appearance"), _
    Description(""), _
    Browsable(True), _
    DefaultValue(GetType(SystemColors), "Control") _
    > _
  Public Overrides Property BackColor() As System.Drawing.Color
        Get
            Return _backColor
        End Get
        Set
            _backColor = Value
            _backBrush = New SolidBrush(_backColor)
            Refresh()
        End Set
    End Property

    < _
Category("Appearance"), _
Description(""), _
Browsable(True), _
DefaultValue(GetType(SystemColors), "ControlText") _
> _
    Public Overrides Property ForeColor() As System.Drawing.Color
        Get
            Return _foreColor
        End Get
        Set
            _foreColor = Value
            _foreBrush = New SolidBrush(_foreColor)
            Refresh()
        End Set
    End Property

    < _
    Category("Appearance"), _
    Description(""), _
    Browsable(True), _
    DefaultValue(GetType(SystemColors), "ActiveBorder") _
    > _
    Public Property BorderColor() As Color
        Get
            Return _borderColor
        End Get
        Set
            _borderColor = Value
            _borderPen = New Pen(_borderColor)
            Refresh()
        End Set
    End Property

    < _
   Category("Appearance"), _
   Description(""), _
   Browsable(True), _
   DefaultValue(GetType(Color), "0,0,0,0") _
   > _
    Public Property HoverTabBackColor() As Color
        Get
            Return _hoverTabBackColor
        End Get
        Set
            _hoverTabBackColor = Value
            _hoverTabBackBrush = New SolidBrush(_hoverTabBackColor)
            ' Invalidate queues the repaint instead of painting at once like the other setters. A
            ' color whose ARGB value is zero leaves the hover fill off in OnPaint.
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Lower bound for the measured strip width, so tabs with short titles never make the strip
    ''' narrower than this.
    ''' </summary>
    Public Property MinimumTabWidth() As Integer = 40

    Public Sub New()
        Me.InitializeComponent()
        ' The control paints everything itself, double-buffered, and repaints fully on resize.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, False)
        ' Clicking the strip does not move focus to it.
        Me.SetStyle(ControlStyles.Selectable, False)
        tabStringFormat = StringFormat.GenericDefault
        ' Titles are drawn left-aligned and vertically centered within their row.
        tabStringFormat.Alignment = StringAlignment.Near
        tabStringFormat.LineAlignment = StringAlignment.Center
    End Sub

    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
        ' Keyboard stepping only works when the strip sits directly in a VerticalTabControl.
        ' Ctrl+Up and Ctrl+Down jump to the first and last page and leave Handled unset, while
        ' plain Up and Down move one page and mark the key handled.
        If Me.Parent IsNot Nothing AndAlso TypeOf Me.Parent Is VerticalTabControl Then
            Dim tabControl As VerticalTabControl = CType(Me.Parent, VerticalTabControl)
            Select Case e.KeyCode
                Case Keys.Up
                    If e.Control Then
                        tabControl.SelectFirstTabPage()
                    Else
                        tabControl.SelectPreviousTabPage()
                        e.Handled = True
                    End If
                Case Keys.Down
                    If e.Control Then
                        tabControl.SelectLastTabPage()
                    Else
                        tabControl.SelectNextTabPage()
                        e.Handled = True
                    End If
            End Select
        End If

        ' The base handler runs in every case, after the parent has changed page.
        MyBase.OnKeyUp(e)
    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' Any repaint reached through Refresh happens only when the hovered tab changes, not on
        ' every mouse move.
        Dim pointClient As Point = Me.PointToClient(Cursor.Position)
        ' The position is read from Cursor and converted rather than taken from e, then hit-tested
        ' against the rows from the last measuring pass.
        Dim newHover As TabRectangle = GetTabAtPoint(pointClient)
        If newHover Is Nothing Then
            If hover IsNot Nothing Then
                hover = Nothing
                Me.Refresh()
            End If
        ElseIf newHover IsNot hover Then
            hover = newHover
            Me.Refresh()
        End If
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Only a left press over a row counts. Pressing the page that is already active does
        ' nothing and causes no repaint.
        If e.Button = (MouseButtons.Left) AndAlso hover IsNot Nothing AndAlso TypeOf Me.Parent Is VerticalTabControl Then
            Dim tabControl As VerticalTabControl = TryCast(Me.Parent, VerticalTabControl)
            If tabControl IsNot Nothing AndAlso tabControl.ActiveVerticalTabPage IsNot hover.RelatedPage Then
                tabControl.ActivatePage(hover.RelatedPage)
                Me.Refresh()
            End If
        End If
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        MyBase.OnMouseLeave(e)

        'Needed to erase the hover effect
        hover = Nothing
        Me.Refresh()
    End Sub

    Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
        MyBase.OnMouseWheel(e)
        If Me.Parent IsNot Nothing AndAlso TypeOf Me.Parent Is VerticalTabControl Then
            Dim tabControl As VerticalTabControl = CType(Me.Parent, VerticalTabControl)
            ' A positive delta (wheel turned away from the user) goes to the previous page and a
            ' negative one to the next; a zero delta changes nothing.
            If e.Delta > 0 Then
                tabControl.SelectPreviousTabPage()
                Return
            End If
            If e.Delta < 0 Then
                tabControl.SelectNextTabPage()
            End If
        End If
    End Sub

    Protected Overrides Sub OnParentFontChanged(e As EventArgs)
        MyBase.OnParentFontChanged(e)
        ' Keeps the strip font equal to the parent's, so measuring and drawing use the same font
        ' as the parent.
        Me.Font = Me.Parent.Font
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        ' Measuring runs only after MeasureButtons; ordinary repaints reuse the rows already in
        ' buttonAreas.
        If performMeasure Then
            If TypeOf Me.Parent Is VerticalTabControl Then
                Dim tabControl As VerticalTabControl = CType(Me.Parent, VerticalTabControl)
                buttonAreas.Clear()
                Dim fullHeight As Integer
                Dim minWidth As Integer = MinimumTabWidth
                For i As Integer = 0 To tabControl.TabPages.Count - 1
                    Dim tabPage As VerticalTabPage = tabControl.TabPages(i)
                    fullHeight += TabHeight
                    Dim textSize As SizeF = e.Graphics.MeasureString(If(tabPage.Text, ""), Me.Font)
                    Dim sizeSubTitle As SizeF = e.Graphics.MeasureString(If(tabPage.TextDescription, ""), Me.Font)
                    Dim textWidth As Single = Math.Max(textSize.Width, sizeSubTitle.Width)
                    ' The width a row needs is the wider of title and description, plus 28 pixels
                    ' of padding, plus the image width. Example: a title 50.6 wide, a description
                    ' 30 wide and a 16-pixel image give CInt(50.6) = 51 and 51 + 28 + 16 = 95, so
                    ' the strip becomes at least 95 wide.
                    minWidth = Math.Max(minWidth, CInt(textWidth) + 28 + (If(tabPage.Image IsNot Nothing, tabPage.Image.Width, 0)))
                Next

                Dim optimalHeight As Integer = Me.ClientSize.Height - 16
                ' The target height is the client height minus 16. Bounds are set only when the
                ' width or height differs from these targets, and BoundsSpecified.Size leaves the
                ' location untouched.
                Dim isSizeChanged As Boolean = (Me.Width <> minWidth) OrElse (Me.Height <> optimalHeight)
                If isSizeChanged Then
                    Me.SetBounds(0, 0, minWidth, optimalHeight, BoundsSpecified.Size)
                End If

                ' Rows are built after any resize so their width follows the new ClientSize. With
                ' TabHeight 32 the third page gets the row from y 64 to 96, starting at x 1 and
                ' stopping one pixel short of the right border line.
                fullHeight = 0
                For i As Integer = 0 To tabControl.TabPages.Count - 1
                    Dim tabPage As VerticalTabPage = tabControl.TabPages(i)
                    Dim rect As New TabRectangle()
                    rect.Rectangle = New Rectangle(1, fullHeight, Me.ClientSize.Width - 1, TabHeight)
                    rect.IsSelected = False
                    rect.RelatedPage = tabPage
                    buttonAreas.Add(rect)

                    fullHeight += TabHeight
                Next

                If isSizeChanged Then
                    ' The flag is cleared before the parent is asked to lay out again, so any
                    ' repaint that Refresh2 triggers skips this measuring block.
                    performMeasure = False
                    tabControl.Refresh2()
                End If

            End If
            performMeasure = False
        End If

        If TypeOf Me.Parent Is VerticalTabControl Then
            ' Clear uses the parent's TabStripBackColor, not this control's BackColor.
            e.Graphics.Clear(CType(Me.Parent, VerticalTabControl).TabStripBackColor)
        End If

        ' Border line along the right edge, between the strip and the page area.
        e.Graphics.DrawLine(_borderPen, Me.ClientSize.Width - 1, 0, Me.ClientSize.Width - 1, Me.ClientSize.Height)
        selected = GetSelectedTabRectangle()
        If Not Me.DesignMode Then
            If (hover IsNot Nothing) AndAlso (hover IsNot selected) Then
                ' The hover fill is skipped in the designer and on the selected row. It is also
                ' skipped when HoverTabBackColor has the same ARGB value as Color.Empty, which is
                ' zero, as the default does.
                If _hoverTabBackColor.ToArgb <> Color.Empty.ToArgb Then e.Graphics.FillRectangle(_hoverTabBackBrush, hover.Rectangle)
            End If
        End If

        ' Inactive rows are drawn first so the active row's fill, border and stripe sit on top.
        RenderInactiveTabButtons(e.Graphics)
        If selected IsNot Nothing Then
            RenderActiveTabButton(e.Graphics, True, selected)
        End If
    End Sub

    ''' <summary>
    ''' Finds, by reference, the measured row whose page is the parent's active page. Returns
    ''' Nothing when there is no parent tab control, no active page, or no row for that page yet
    ''' because measuring has not run since it was added.
    ''' </summary>
    Private Function GetSelectedTabRectangle() As TabRectangle
        If TypeOf Me.Parent Is VerticalTabControl Then
            Dim tabControl As VerticalTabControl = CType(Me.Parent, VerticalTabControl)
            Dim activeTabPage As VerticalTabPage = tabControl?.ActiveVerticalTabPage
            If activeTabPage IsNot Nothing Then
                Return buttonAreas.Find(Function(match As TabRectangle) match.RelatedPage Is activeTabPage)
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the first row, in page order, that contains the point, or Nothing.
    ''' Rectangle.Contains excludes the bottom edge, so adjacent rows never both match.
    ''' </summary>
    Private Function GetTabAtPoint(clientLocation As Point) As TabRectangle
        For i As Integer = 0 To buttonAreas.Count - 1
            Dim rect As TabRectangle = buttonAreas(i)
            If rect.Rectangle.Contains(clientLocation) Then
                Return rect
            End If
        Next
        Return Nothing
    End Function

    Friend Sub MeasureButtons()
        ' Refresh repaints at once, so for a shown control buttonAreas and the strip size are up
        ' to date when this returns.
        performMeasure = True
        Me.Refresh()
    End Sub

    Private performMeasure As Boolean
    ''' <summary>
    ''' Draws the title, optional description and cold image for every page except the selected one,
    ''' walking TabPages directly rather than buttonAreas. Nothing is drawn when no row is selected.
    ''' </summary>
    Private Sub RenderInactiveTabButtons(ByRef graphics As Graphics)
        Dim tabControl As VerticalTabControl = TryCast(Me.Parent, VerticalTabControl)
        If tabControl IsNot Nothing AndAlso selected IsNot Nothing Then
            Dim currHeight As Integer = 0
            For i As Integer = 0 To tabControl.TabPages.Count - 1
                Dim page As VerticalTabPage = tabControl.TabPages(i)
                If selected.RelatedPage IsNot page Then
                    ' Text starts at x 17, or at 17 + image width + 2 when the page has an image.
                    ' A 16-pixel image puts it at 35, the same x the active row uses.
                    Dim rect As Rectangle = New Rectangle(17 + (If(page.Image IsNot Nothing, page._imageWidth + 2, 0)), currHeight + 1, Me.ClientSize.Width - 20, TabHeight)
                    graphics.DrawString(page.Text, Me.Font, _unselectedTextForeBrush, rect, tabStringFormat)

                    If page.TextDescription.IsNotEmpty Then
                        Dim rect2 = New Rectangle(rect.X, rect.Y, rect.Width, rect.Height)
                        ' The description is drawn without tabStringFormat, so it sits at the
                        ' row's top-left while the title is vertically centered in the same
                        ' rectangle.
                        graphics.DrawString(page.TextDescription, Me.Font, _unselectedTextForeBrush, rect2)
                    End If

                    If page.Image IsNot Nothing Then
                        ' Inactive rows draw the page's _imageCold at x 15, eight pixels below the
                        ' row top, at the image's own size.
                        graphics.DrawImage(page._imageCold, 15, currHeight + 8, page._imageCold.Width, page._imageCold.Height)
                    End If

                End If
                currHeight += TabHeight
            Next
        End If
    End Sub

    ''' <summary>
    ''' Paints the active row in order: a horizontal gradient, a border, a colored stripe at the
    ''' left, then the text and the page Image. Nothing is drawn when renderBack is False.
    ''' </summary>
    Private Sub RenderActiveTabButton(ByRef graphics As Graphics, renderBack As Boolean, activeTab As TabRectangle)
        If renderBack Then
            Dim tabControl As VerticalTabControl = TryCast(Me.Parent, VerticalTabControl)

            Dim tabBackColor As Color
            If tabControl Is Nothing Then
                tabBackColor = Me.BackColor
            Else
                tabBackColor = tabControl.innerPanel.BackColor
            End If


            Dim rect = activeTab.Rectangle

            'Fill area back
            Dim rect2 = New Rectangle(rect.Left + 8, rect.Top, rect.Width, rect.Height)
            ' The fill starts 8 pixels in, past the stripe. Its colors come from the parent's
            ' SelectedTabStartBackColor and SelectedTabEndBackColor.
            Dim bgBrush As System.Drawing.Drawing2D.LinearGradientBrush = New System.Drawing.Drawing2D.LinearGradientBrush(rect2, tabControl.SelectedTabStartBackColor, tabControl.SelectedTabEndBackColor, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            graphics.FillRectangle(bgBrush, rect2)
            bgBrush.Dispose()

            'Draw border
            rect.Width += 1
            graphics.DrawRectangle(_borderPen, rect)

            'Draw tab on left
            Dim rect3 = rect
            rect3.Width = 8
            ' The stripe is 8 wide and one pixel taller than the row, so it also covers the
            ' border's bottom line.
            rect3.Height += 1
            graphics.FillRectangle(_selectedTabBrush, rect3)

            'Draw text
            Dim rect4 = rect
            ' With the row at x 1 and a 16-pixel image, the text starts at 1 + 16 + 18 = 35,
            ' matching the inactive rows.
            rect4.X += 16 + (If(activeTab.RelatedPage.Image IsNot Nothing, activeTab.RelatedPage._imageWidth + 2, 0))
            rect4.Y += 1
            rect4.Width -= 10
            graphics.DrawString(activeTab.RelatedPage.Text, Me.Font, _foreBrush, rect4, tabStringFormat)

            If activeTab.RelatedPage.TextDescription.IsNotEmpty Then
                Dim rect5 = New Rectangle(rect4.X, rect4.Y, rect4.Width, rect4.Height)
                graphics.DrawString(activeTab.RelatedPage.TextDescription, Me.Font, _foreBrush, rect5)
            End If


            If activeTab.RelatedPage.Image IsNot Nothing Then
                ' The image x is the stripe's right edge plus 6, which is 15 for a row at x 1.
                ' That is the same place inactive rows draw their cold image.
                graphics.DrawImage(activeTab.RelatedPage.Image, rect3.Right + 6, rect3.Top + 8, activeTab.RelatedPage._imageWidth, activeTab.RelatedPage._imageHeight)
            End If
        End If
    End Sub

    <EditorBrowsable(EditorBrowsableState.Advanced) _
 , XmlType("VellaZa.Framework.Forms.Controls.Metro.VerticalTabControlTabs.TabRectangle") _
 > _
    Private Class TabRectangle
        ''' <summary>
        ''' Hit rectangle in client coordinates, paired with the page it activates when clicked.
        ''' </summary>
        Public Rectangle As Rectangle
        Public RelatedPage As VerticalTabPage
        Public IsSelected As Boolean
    End Class

End Class
End Namespace
