Imports System.ComponentModel
Imports System.Drawing.Drawing2D

Namespace Forms.Controls
''' <summary>
''' A tool tip whose texts read "Title|Body|Icon|Subtitle": the title in bold, the body below it,
''' an optional icon (INFO, WARN, ERROR) and a subtitle (e.g. a shortcut) in
''' <see cref="SubtitleColor"/>. A text without a separator shows as it is.
''' </summary>
Public Class ToolTipEx
    Inherits ToolTip

    ''' <summary>
    ''' This is the widest the body text may wrap to, in pixels. Layout and OnDrawTip both measure
    ''' the body against it, so the measured height and the drawn height agree.
    ''' </summary>
    Private Const MaxBodyWidth As Integer = 320
    ''' <summary>
    ''' Inner margin on every side of the tip, added twice to each dimension in Layout.
    ''' </summary>
    Private Const Pad As Integer = 6

    Public Sub New()
        MyBase.New()
        Setup()
    End Sub

    Public Sub New(container As IContainer)
        MyBase.New(container)
        Setup()
    End Sub

    Private Sub Setup()
        ' Owner drawing splits the work: the Popup handler sizes the tip and the Draw handler
        ' paints it. Both parse the same text through Split.
        Me.OwnerDraw = True
        AddHandler Me.Popup, AddressOf OnPopupMeasure
        AddHandler Me.Draw, AddressOf OnDrawTip
    End Sub

    Public Property FieldSeparator As Char() = {"|"c}
    Public Property SubtitleColor As Color = SystemColors.HotTrack
    Public Property GradientMode As LinearGradientMode = LinearGradientMode.Vertical

    Private Structure Parts
        Public Title, Body, Icon, Subtitle As String
    End Structure

    Private Function Split(text As String) As Parts
        ' A null text becomes empty and a null separator falls back to the pipe, so the split
        ' yields at least one field.
        Dim fields = If(text, "").Split(If(FieldSeparator, New Char() {"|"c}))
        Dim p As New Parts With {.Title = "", .Body = "", .Icon = "", .Subtitle = ""}
        ' A text with a single field is body only, with no title, icon or subtitle.
        If fields.Length = 1 Then p.Body = fields(0) : Return p
        ' Strips mnemonic ampersands from the title while keeping doubled ones as a literal.
        ' ChrW(1) holds each "&&" aside, so "&Save && Exit" becomes "Save & Exit".
        p.Title = fields(0).Replace("&&", ChrW(1)).Replace("&", "").Replace(ChrW(1), "&")
        p.Body = fields(1)
        ' The icon name is trimmed and upper-cased, so " warn " matches WARN in IconOf.
        If fields.Length > 2 Then p.Icon = fields(2).Trim().ToUpperInvariant()
        If fields.Length > 3 Then p.Subtitle = fields(3)
        Return p
    End Function

    Private Shared Function IconOf(name As String) As Icon
        Select Case name
            Case "WARN", "WARNING" : Return SystemIcons.Warning
            Case "ERROR" : Return SystemIcons.Error
            Case "INFO", "INFORMATION" : Return SystemIcons.Information
        End Select
        ' Any other name, including an empty one, gives no icon, and Layout then reserves no icon
        ' space.
        Return Nothing
    End Function

    ''' <summary>
    ''' The bold title font is handed back through titleFont, and the caller must dispose it.
    ''' </summary>
    Private Function Layout(text As String, font As Font, ByRef titleFont As Font) As Size
        Dim p = Split(text)
        titleFont = New Font(font, FontStyle.Bold)
        Dim flags = TextFormatFlags.WordBreak
        Dim body = TextRenderer.MeasureText(p.Body, font, New Size(MaxBodyWidth, 0), flags)
        Dim width = body.Width, height = body.Height
        If p.Title <> "" Then
            Dim t = TextRenderer.MeasureText(p.Title, titleFont)
            width = Math.Max(width, t.Width) : height += t.Height + 2
        End If
        If p.Subtitle <> "" Then
            Dim s = TextRenderer.MeasureText(p.Subtitle, font)
            width = Math.Max(width, s.Width) : height += s.Height + 2
        End If
        If IconOf(p.Icon) IsNot Nothing Then width += 20 : height = Math.Max(height, 16)
        ' Example: a body of 200x30 and a title of 150x18 give 200 wide and 30+18+2 = 50 high. Pad
        ' then makes the tip 212x62. An icon adds 20 to the width (a 16 px icon plus a gap),
        ' giving 232x62.
        Return New Size(width + Pad * 2, height + Pad * 2)
    End Function

    Private Sub OnPopupMeasure(sender As Object, e As PopupEventArgs)
        ' The text comes from the associated control's tool tip. Without a control, the tip
        ' measures empty text in the status font.
        Dim text = If(e.AssociatedControl IsNot Nothing, Me.GetToolTip(e.AssociatedControl), "")
        Dim font = If(e.AssociatedControl IsNot Nothing, e.AssociatedControl.Font, SystemFonts.StatusFont)
        Dim titleFont As Font = Nothing
        e.ToolTipSize = Layout(text, font, titleFont)
        ' Layout created the bold font only for measuring, so it is released here.
        titleFont.Dispose()
    End Sub

    Private Sub OnDrawTip(sender As Object, e As DrawToolTipEventArgs)
        Dim g = e.Graphics
        Dim bounds = e.Bounds
        ' A gradient brush cannot be built on an empty rectangle, so a zero-sized tip skips the
        ' fill.
        If bounds.Width > 0 AndAlso bounds.Height > 0 Then
            Using b As New LinearGradientBrush(bounds, SystemColors.Window, SystemColors.Control, GradientMode)
                g.FillRectangle(b, bounds)
            End Using
        End If
        ' Subtracting one from the width and height keeps the border's right and bottom lines
        ' inside the bounds.
        g.DrawRectangle(SystemPens.ControlDark, bounds.X, bounds.Y, bounds.Width - 1, bounds.Height - 1)

        Dim p = Split(e.ToolTipText)
        Dim font = If(e.AssociatedControl IsNot Nothing, e.AssociatedControl.Font, e.Font)
        Using titleFont As New Font(font, FontStyle.Bold)
            Dim x = bounds.X + Pad, y = bounds.Y + Pad
            Dim ico = IconOf(p.Icon)
            If ico IsNot Nothing Then g.DrawIcon(ico, New Rectangle(x, y, 16, 16)) : x += 20
            If p.Title <> "" Then
                TextRenderer.DrawText(g, p.Title, titleFont, New Point(x, y), SystemColors.InfoText)
                y += TextRenderer.MeasureText(p.Title, titleFont).Height + 2
            End If
            Dim bodySize = TextRenderer.MeasureText(p.Body, font, New Size(MaxBodyWidth, 0), TextFormatFlags.WordBreak)
            ' The body box runs from x to Pad short of the right edge. Its height is the wrapped
            ' height measured against MaxBodyWidth.
            TextRenderer.DrawText(g, p.Body, font, New Rectangle(x, y, bounds.Right - x - Pad + 1, bodySize.Height), SystemColors.InfoText, TextFormatFlags.WordBreak)
            y += bodySize.Height + 2
            If p.Subtitle <> "" Then TextRenderer.DrawText(g, p.Subtitle, font, New Point(x, y), SubtitleColor)
        End Using
    End Sub
End Class
End Namespace
