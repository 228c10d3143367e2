Namespace Forms.Controls.PopupContainers
''' <summary>
''' A drop-down of colour swatches: pointing at one raises ColorHover, clicking it raises
''' ColorSelected and closes the drop-down. "More..." opens the colour dialog.
''' </summary>
Public Class ColorPickerContainer
    Inherits ToolStripDropDown

    Public Class ColorSelectedEventArgs
        Inherits EventArgs

        Public Sub New(newColor As Color)
            Me.NewColor = newColor
        End Sub

        Public ReadOnly Property NewColor As Color
    End Class

    Public Class ColorHoverEventArgs
        Inherits EventArgs

        Public Sub New(color As Color)
            Me.Color = color
        End Sub

        Public ReadOnly Property Color As Color
    End Class

    Public Event ColorSelected(sender As Object, e As ColorSelectedEventArgs)
    Public Event ColorHover(sender As Object, e As ColorHoverEventArgs)

    ''' <summary>
    ''' Forty colours, five full rows of eight columns.
    ''' </summary>
    Private Shared ReadOnly Palette As Color() = {
        Color.Black, Color.DimGray, Color.Gray, Color.DarkGray, Color.Silver, Color.Gainsboro, Color.WhiteSmoke, Color.White,
        Color.DarkRed, Color.Firebrick, Color.Red, Color.OrangeRed, Color.DarkOrange, Color.Orange, Color.Gold, Color.Yellow,
        Color.DarkGreen, Color.ForestGreen, Color.SeaGreen, Color.LimeGreen, Color.YellowGreen, Color.Teal, Color.LightSeaGreen, Color.MediumAquamarine,
        Color.Navy, Color.MediumBlue, Color.RoyalBlue, Color.DodgerBlue, Color.DeepSkyBlue, Color.SteelBlue, Color.CornflowerBlue, Color.SkyBlue,
        Color.Indigo, Color.DarkViolet, Color.MediumPurple, Color.Orchid, Color.DeepPink, Color.HotPink, Color.SaddleBrown, Color.Peru}

    ''' <summary>
    ''' Each swatch has a 2-pixel gap, so one cell is 20 pixels: eight columns are 160 pixels wide.
    ''' </summary>
    Private Const Swatch As Integer = 18
    Private Const Columns As Integer = 8

    Public Sub New(title As String, currentColor As Color, defaultColor As Color, allowTransparencies As Boolean)
        Dim panel As New Panel With {.BackColor = SystemColors.Window}
        ' top is the y of the next row to lay out; a title pushes the swatches down 22 pixels.
        Dim top = 4
        If Not String.IsNullOrEmpty(title) Then
            panel.Controls.Add(New Label With {.Text = title, .Location = New Point(4, 4), .Size = New Size(Columns * (Swatch + 2), 18), .Font = New Font(Me.Font, FontStyle.Bold)})
            top += 22
        End If
        Dim colors As New List(Of Color)(Palette)
        If allowTransparencies Then colors.Add(Color.Transparent)
        For i = 0 To colors.Count - 1
            ' Colours are compared by ARGB value, so a named colour and an unnamed one with the
            ' same value still count as current. The current swatch gets a 3D border.
            Dim box = MakeSwatch(colors(i), colors(i).ToArgb() = currentColor.ToArgb())
            ' For i = 9: column 9 Mod 8 = 1 and row 9 \ 8 = 1, so the swatch sits at (24, top +
            ' 20).
            box.Location = New Point(4 + (i Mod Columns) * (Swatch + 2), top + (i \ Columns) * (Swatch + 2))
            panel.Controls.Add(box)
        Next
        ' Ceiling division of the rows: with Transparent there are 41 colours, (41 + 7) \ 8 = 6
        ' rows, so 120 + 4 pixels.
        top += ((colors.Count + Columns - 1) \ Columns) * (Swatch + 2) + 4
        Dim defaultLink As New LinkLabel With {.Text = "Default", .AutoSize = True, .Location = New Point(4, top)}
        AddHandler defaultLink.LinkClicked, Sub() Choose(defaultColor)
        ' Pointing at Default previews the default colour. More... raises no hover.
        AddHandler defaultLink.MouseEnter, Sub() RaiseEvent ColorHover(Me, New ColorHoverEventArgs(defaultColor))
        ' * binds tighter than \, so x = 4 + 160 \ 2 = 84, halfway across the swatch grid.
        Dim moreLink As New LinkLabel With {.Text = "More...", .AutoSize = True, .Location = New Point(4 + Columns * (Swatch + 2) \ 2, top)}
        AddHandler moreLink.LinkClicked, Sub() ChooseMore(currentColor)
        panel.Controls.Add(defaultLink)
        panel.Controls.Add(moreLink)
        panel.Size = New Size(Columns * (Swatch + 2) + 8, top + 22)
        Me.Padding = Padding.Empty
        ' AutoSize is off and the size is fixed to the panel's, so the drop-down is exactly as big
        ' as the panel.
        Me.Items.Add(New ToolStripControlHost(panel) With {.Margin = Padding.Empty, .Padding = Padding.Empty, .AutoSize = False, .Size = panel.Size})
    End Sub

    Private Function MakeSwatch(c As Color, current As Boolean) As Control
        Dim box As New Panel With {.Size = New Size(Swatch, Swatch), .BackColor = c, .Cursor = Cursors.Hand, .BorderStyle = If(current, BorderStyle.Fixed3D, BorderStyle.FixedSingle)}
        AddHandler box.MouseEnter, Sub() RaiseEvent ColorHover(Me, New ColorHoverEventArgs(c))
        AddHandler box.Click, Sub() Choose(c)
        Return box
    End Function

    Private Sub Choose(c As Color)
        ' The drop-down closes before ColorSelected is raised, so handlers run with it already
        ' hidden.
        Me.Close(ToolStripDropDownCloseReason.ItemClicked)
        RaiseEvent ColorSelected(Me, New ColorSelectedEventArgs(c))
    End Sub

    Private Sub ChooseMore(current As Color)
        ' Closes first so the modal dialog isn't shown over the open drop-down. Cancelling the
        ' dialog raises nothing.
        Me.Close(ToolStripDropDownCloseReason.ItemClicked)
        Using dialog As New ColorDialog With {.Color = current, .FullOpen = True}
            If dialog.ShowDialog() = DialogResult.OK Then RaiseEvent ColorSelected(Me, New ColorSelectedEventArgs(dialog.Color))
        End Using
    End Sub
End Class
End Namespace
