' Shows a feature grid comparing the product editions and highlights the column of the running
' edition, pulsing that highlight with a color ramp. Load sets up the help window button, picks
' the highlighted column, registers drag handlers and starts the ramp. Each ColorChanging event
' from the ramp is stored and pushed into the grid. Activated and Deactivate swap the grid between
' accent and neutral theme colors, and FormClosing removes the drag handlers and stops the ramp.
Namespace Forms
Friend Class Editions
    Inherits FW.Forms.MetroForm

    Private WithEvents windowButtonHelp As FW.Forms.Controls.Metro.WindowButtons.HelpButton
    Private WithEvents ramp As FW.Forms.Components.ColorRamp
    Private currentColumnHighlightColor As System.Drawing.Color = System.Drawing.Color.Empty

    Private Sub Edition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        gridFeatures.GridColor = FW.MetroBackend.ActiveTheme.Colors.AccentLight
        gridFeatures.HighlightColor = Me.BackColor

        Me.windowButtonHelp = New FW.Forms.Controls.Metro.WindowButtons.HelpButton(True) With {.MarginTop = 1, .ToolTip = "Display the online documentation for this window..."}
        Me.WindowButtonsCollection.Buttons.Add(Me.windowButtonHelp)

        ' Home maps to column 1, Enterprise to column 2 and any other edition to column 0;
        ' Enterprise also hides the upgrade label and link.
        Select Case Common.Features.Edition
            Case Common.Features.Editions.Home
                gridFeatures.HighlightColumn = 1
            Case Common.Features.Editions.Enterprise
                gridFeatures.HighlightColumn = 2
                Me.labUpgradeInformation.Visible = False
                Me.lnkUpgradeInformation.Visible = False
            Case Else
                gridFeatures.HighlightColumn = 0
        End Select

        ' The grid and its picture boxes are registered so dragging them moves the form;
        ' FormClosing unregisters the same set.
        Me.AddFormDragger(gridFeatures)
        ' Add the elements to the drag handler list in the order in which they are displayed...
        For Each ctrlFeature As System.Windows.Forms.Control In gridFeatures.Controls
            If TypeOf ctrlFeature Is System.Windows.Forms.PictureBox Then
                Me.AddFormDragger(ctrlFeature)
            End If
        Next ctrlFeature

        ' Alpha 125 of 255 gives a roughly half-transparent green, the end color the ramp animates
        ' toward from Transparent.
        currentColumnHighlightColor = System.Drawing.Color.FromArgb(125, 150, 255, 150)
        ramp = New FW.Forms.Components.ColorRamp(System.Drawing.Color.Transparent, currentColumnHighlightColor, 25) With {.AnimationMode = FW.Forms.Components.ColorRamp.AnimationModes.SelfReverseOnce, .PlayLimit = 3}
        ramp.StartAnimation()

    End Sub

    Private Sub Editions_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Reapplies the last stored ramp color, so reactivation restores whatever shade the
        ' highlight last had.
        gridFeatures.HighlightColor = currentColumnHighlightColor
        gridFeatures.GridColor = FW.MetroBackend.ActiveTheme.Colors.Accent
    End Sub

    Private Sub Editions_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        ' When FinishAnimation returns True, the stored color is reset to the full target, so the
        ' next activation shows the final highlight.
        If (ramp.FinishAnimation) Then
            currentColumnHighlightColor = System.Drawing.Color.FromArgb(125, 150, 255, 150)
        End If
        gridFeatures.HighlightColor = FW.MetroBackend.ActiveTheme.Colors.Control
        gridFeatures.GridColor = FW.MetroBackend.ActiveTheme.Colors.ControlDark
    End Sub

    Private Sub Edition_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Me.RemoveFormDragger(gridFeatures)
        For Each ctrlFeature As System.Windows.Forms.Control In gridFeatures.Controls
            If TypeOf ctrlFeature Is System.Windows.Forms.PictureBox Then
                Me.RemoveFormDragger(ctrlFeature)
            End If
        Next ctrlFeature

        ' Stopping the ramp keeps it from raising ColorChanging against the grid after the form
        ' closes.
        ramp.StopAnimation()
    End Sub

    Private Sub windowButtonHelp_Clicked(sender As Object, e As FW.Forms.Controls.Metro.WindowButtons.Button.ClickedEventArgs) Handles windowButtonHelp.Clicked
        Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_EDITIONS)
    End Sub

    Private Sub Ramp_ColorChanging(sender As Object, e As FW.Forms.Components.ColorRamp.ColorChangedEventArgs) Handles ramp.ColorChanging
        ' Storing the color lets Activated restore it after Deactivate has switched the grid to
        ' neutral colors.
        currentColumnHighlightColor = e.Color
        gridFeatures.HighlightColor = currentColumnHighlightColor
    End Sub

    Private Sub lnkUpgradeInformation_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkUpgradeInformation.LinkClicked
        ' Opens the same help topic as the help window button.
        Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_EDITIONS)
    End Sub

End Class
End Namespace
