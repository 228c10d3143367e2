Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports FW.Themes

Namespace Forms.Controls.Metro

    ''' <summary>
    ''' The caption buttons of a borderless form, laid out from the right: close, maximise and
    ''' minimise (as the form's CloseBox, MaximizeBox and MinimizeBox allow), then the added Buttons.
    ''' The strip keeps its right edge and takes the width of its shown buttons.
    ''' </summary>
    Public Class WindowButtons
        Inherits Control
        Implements IThemed

        ''' <summary>
        ''' One ToolTip serves every button; the strip owns it and disposes it.
        ''' </summary>
        Private ReadOnly tips As New ToolTip()
        Private ReadOnly btnClose As New CloseWindowButton()
        Private ReadOnly btnMaximize As New MaximizeWindowButton()
        Private ReadOnly btnMinimize As New MinimizeButton()
        Private _backTheme As AccentedColor
        ''' <summary>
        ''' Re-entrancy guard: Arrange changes visibility and bounds, and both of those lead back
        ''' into Arrange.
        ''' </summary>
        Private arranging As Boolean

        Public Sub New()
            ' Buttons is created first because the Size set below raises OnSizeChanged, and
            ' Arrange reads the collection.
            Buttons = New ButtonCollection(Me)
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            BackColor = Color.Transparent
            ' The built-in buttons become children; their order in Controls does not matter
            ' because Arrange places them.
            Controls.AddRange(New Control() {btnClose, btnMaximize, btnMinimize})
            ' Starts at the size of one button; Arrange then resizes the strip to fit the shown
            ' buttons.
            Size = New Size(24, 23)
        End Sub

        Public ReadOnly Property Buttons As ButtonCollection

        <DefaultValue(GetType(AccentedColor), "Normal")>
        Public Property BackTheme As AccentedColor
            Get
                Return _backTheme
            End Get
            Set(value As AccentedColor)
                _backTheme = value
                ApplyTheme()
            End Set
        End Property

        Friend Sub ApplyTheme() Implements IThemed.ApplyTheme
            Dim c = MetroBackend.ActiveTheme.Resolve(_backTheme)
            If Not c.IsEmpty Then BackColor = c
        End Sub

        Protected Overrides Sub OnBackColorChanged(e As EventArgs)
            ' Glyphs are white on a dark strip and black on a light one.
            ForeColor = If(BackColor.A > 127 AndAlso BackColor.GetBrightness() < 0.5, Color.White, SystemColors.ControlText)
            ' ForeColor is set before the base raises BackColorChanged, so handlers already see
            ' the matching glyph colour. Child buttons with no ForeColor of their own inherit it.
            MyBase.OnBackColorChanged(e)
        End Sub

        Protected Overrides Sub OnSizeChanged(e As EventArgs)
            MyBase.OnSizeChanged(e)
            ' Keeps each button as tall as the strip. When Arrange itself changes the width, the
            ' nested call returns early on the guard.
            Arrange()
        End Sub

        ''' <summary>Shows the built-in buttons the form allows and lines all shown buttons up from the right.</summary>
        Friend Sub Arrange()
            If arranging Then Return
            arranging = True
            Try
                ' With no form yet, the built-in buttons keep their current visibility.
                Dim form = FindForm()
                If form IsNot Nothing Then
                    Dim metro = TryCast(form, MetroForm)
                    ' CloseBox is consulted only on a MetroForm; on any other form, close shows
                    ' whenever ControlBox is set.
                    btnClose.Visible = form.ControlBox AndAlso (metro Is Nothing OrElse metro.CloseBox)
                    btnMaximize.Visible = form.ControlBox AndAlso form.MaximizeBox
                    btnMinimize.Visible = form.ControlBox AndAlso form.MinimizeBox
                End If
                ' IsShown is used rather than Visible, since Visible reads false for every child
                ' until the window itself shows. The built-in buttons come first, so close ends up
                ' rightmost, with the added buttons to its left in the order added.
                Dim shown = New Button() {btnClose, btnMaximize, btnMinimize}.Concat(Buttons).Where(Function(b) b.IsShown).ToList()
                Dim total = shown.Sum(Function(b) b.Width)
                ' Lays out from the right: each button goes just left of the one before and is
                ' stretched to the strip's height. Example: close, maximise and minimise at 24 px
                ' plus a 40 px text button give total = 112 and x = 88, 64, 40 and 0.
                Dim x = total
                For Each b In shown
                    x -= b.Width
                    b.SetBounds(x, 0, b.Width, Height)
                Next
                ' Right - total keeps the right edge fixed while the width changes; the
                ' OnSizeChanged this raises hits the guard.
                If Width <> total Then SetBounds(Right - total, Top, total, Height)
            Finally
                ' The flag is cleared in Finally, so an exception during layout does not block all
                ' later arranging.
                arranging = False
            End Try
        End Sub

        Friend Sub SetTip(button As Button)
            ' Called when a button is added and whenever a parented button's ToolTip changes.
            tips.SetToolTip(button, button.ToolTip)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            ' Disposes the shared ToolTip along with the strip.
            If disposing Then tips.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>The buttons added to the strip, placed left of the built-in ones in the order added.</summary>
        Public Class ButtonCollection
            Inherits Collection(Of Button)

            Private ReadOnly owner As WindowButtons

            Friend Sub New(owner As WindowButtons)
                Me.owner = owner
            End Sub

            Protected Overrides Sub InsertItem(index As Integer, item As Button)
                MyBase.InsertItem(index, item)
                ' Adding the button to Controls parents it, and SetTip and Arrange rely on that.
                owner.Controls.Add(item)
                owner.SetTip(item)
                owner.Arrange()
            End Sub

            Protected Overrides Sub RemoveItem(index As Integer)
                ' The button is read before the base removal, after which the index no longer
                ' refers to it.
                Dim b = Me(index)
                MyBase.RemoveItem(index)
                ' The button is only unparented, not disposed, so the caller still holds it.
                owner.Controls.Remove(b)
                owner.Arrange()
            End Sub

            Protected Overrides Sub ClearItems()
                ' The buttons are detached while the list still holds them; after
                ' MyBase.ClearItems there would be nothing left to iterate.
                For Each b In Me
                    owner.Controls.Remove(b)
                Next
                MyBase.ClearItems()
                owner.Arrange()
            End Sub

        End Class

        ''' <summary>A caption button. Clicking it raises Clicked, then does the button's own work.</summary>
        Public MustInherit Class Button
            Inherits Label

            ''' <summary>
            ''' hovering follows the mouse; UpdateBackColor uses both flags.
            ''' </summary>
            Private _checked, hovering As Boolean
            Private _toolTip As String = ""

            Public Event Clicked(sender As Object, e As ClickedEventArgs)

            Protected Sub New(glyph As String)
                ' AutoSize is off so the glyph stays centred in a fixed 24 x 23 cell instead of
                ' the label shrinking to its text.
                AutoSize = False
                TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                ' Transparent, so the strip's back colour shows until hovering or checking tints
                ' it.
                BackColor = Color.Transparent
                Size = New Size(24, 23)
                Text = glyph
            End Sub

            ''' <summary>Whether the button is meant to show, apart from whether its window shows yet.</summary>
            Friend Property IsShown As Boolean = True

            ''' <summary>A checked button is drawn pressed.</summary>
            Public Property Checked As Boolean
                Get
                    Return _checked
                End Get
                Set(value As Boolean)
                    _checked = value
                    UpdateBackColor()
                End Set
            End Property

            Public Property ToolTip As String
                Get
                    Return _toolTip
                End Get
                Set(value As String)
                    _toolTip = If(value, "")
                    ' Before the button is added, its parent is not a WindowButtons; InsertItem
                    ' sets the tip at that point.
                    TryCast(Parent, WindowButtons)?.SetTip(Me)
                End Set
            End Property

            ''' <summary>Moves the glyph down by this many pixels.</summary>
            Public Property MarginTop As Integer
                Get
                    Return Padding.Top
                End Get
                Set(value As Integer)
                    ' Replaces the whole padding, so any left, right or bottom padding is reset to
                    ' 0.
                    Padding = New Padding(0, value, 0, 0)
                End Set
            End Property

            Protected Overrides Sub SetVisibleCore(value As Boolean)
                ' Recorded first so the Arrange below sees the new value; the label's own Visible
                ' reads false while the window is hidden.
                IsShown = value
                MyBase.SetVisibleCore(value)
                TryCast(Parent, WindowButtons)?.Arrange()
            End Sub

            Protected Overrides Sub OnClick(e As EventArgs)
                MyBase.OnClick(e)
                ' Order: the base Click, then Clicked, then the built-in work. So Clicked handlers
                ' run before the form is minimised, maximised or closed.
                RaiseEvent Clicked(Me, New ClickedEventArgs(Me))
                PerformAction()
            End Sub

            ''' <summary>The button's own work after Clicked; none for added buttons.</summary>
            Friend Overridable Sub PerformAction()
            End Sub

            Protected Overrides Sub OnMouseEnter(e As EventArgs)
                hovering = True
                UpdateBackColor()
                MyBase.OnMouseEnter(e)
            End Sub

            Protected Overrides Sub OnMouseLeave(e As EventArgs)
                hovering = False
                UpdateBackColor()
                MyBase.OnMouseLeave(e)
            End Sub

            Private Sub UpdateBackColor()
                ' Checked takes priority over hover. A checked button uses ForeColor at alpha 70
                ' of 255, and hovering uses alpha 35. On a dark strip ForeColor is white, which
                ' gives a faint white tint.
                BackColor = If(_checked, Color.FromArgb(70, ForeColor), If(hovering, Color.FromArgb(35, ForeColor), Color.Transparent))
            End Sub

            Public Class ClickedEventArgs
                Inherits EventArgs

                Public Sub New(button As Button)
                    Me.Button = button
                End Sub

                Public ReadOnly Property Button As Button
            End Class

        End Class

        ''' <summary>Shows help; the form's HelpButtonClicked handlers are not involved, callers handle Clicked.</summary>
        Public Class HelpButton
            Inherits Button

            Public Sub New(visible As Boolean)
                MyBase.New("?")
                ' Set before the button has a parent, so no Arrange runs, but IsShown still
                ' records the choice.
                Me.Visible = visible
            End Sub
        End Class

        ''' <summary>A button showing a word instead of a glyph, as wide as its text.</summary>
        Public Class TextButton
            Inherits Button

            Public Sub New(text As String, toolTip As String)
                MyBase.New(text)
                Me.ToolTip = toolTip
                FitText()
            End Sub

            Protected Overrides Sub OnTextChanged(e As EventArgs)
                MyBase.OnTextChanged(e)
                FitText()
            End Sub

            Protected Overrides Sub OnFontChanged(e As EventArgs)
                MyBase.OnFontChanged(e)
                FitText()
            End Sub

            Private Sub FitText()
                ' The text width plus 12, which is 6 px on each side. The strip then re-lays out,
                ' so a wider button pushes its neighbours aside.
                Width = TextRenderer.MeasureText(Text, Font).Width + 12
                TryCast(Parent, WindowButtons)?.Arrange()
            End Sub
        End Class

        ''' <summary>Blank gap between buttons.</summary>
        Public Class SpacerButton
            Inherits Button

            Public Sub New()
                MyBase.New("")
                Width = 8
                ' Disabled, so it takes no mouse input: no hover tint and no click.
                Enabled = False
            End Sub
        End Class

        ''' <summary>Button for sending the window to the notification area; callers handle Clicked.</summary>
        Public Class MinimiseToTrayButton
            Inherits Button

            Public Sub New()
                MyBase.New(ChrW(&H25BE))
            End Sub
        End Class

        ''' <summary>Minimises the form; a MetroForm first raises OnMinimizeButtonClicked, which may cancel.</summary>
        Public Class MinimizeButton
            Inherits Button

            Public Sub New()
                MyBase.New(ChrW(&H2013))
            End Sub

            Friend Overrides Sub PerformAction()
                Dim form = FindForm()
                If TypeOf form Is MetroForm Then
                    ' MetroForm has its own minimise route. Any other form is minimised directly,
                    ' and a button with no form does nothing.
                    DirectCast(form, MetroForm).PerformMinimize()
                ElseIf form IsNot Nothing Then
                    form.WindowState = FormWindowState.Minimized
                End If
            End Sub

            ''' <summary>
            ''' The Cancel property inherited from CancelEventArgs lets a handler stop the minimise.
            ''' </summary>
            Public Class OnMinimizeEventArgs
                Inherits CancelEventArgs
            End Class
        End Class

        Friend Class MaximizeWindowButton
            Inherits Button

            Public Sub New()
                MyBase.New(ChrW(&H25A1))
            End Sub

            Friend Overrides Sub PerformAction()
                Dim form = FindForm()
                ' Maximized goes back to Normal; Normal and Minimized both go to Maximized.
                If form IsNot Nothing Then form.WindowState = If(form.WindowState = FormWindowState.Maximized, FormWindowState.Normal, FormWindowState.Maximized)
            End Sub
        End Class

        Friend Class CloseWindowButton
            Inherits Button

            Public Sub New()
                MyBase.New(ChrW(&HD7))
            End Sub

            Friend Overrides Sub PerformAction()
                ' Does nothing when the button has no form.
                FindForm()?.Close()
            End Sub
        End Class

    End Class

End Namespace
