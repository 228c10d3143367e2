Namespace Forms
Friend Class CustomActionEditor

    Private SelectedAction As Types.CustomAction
    Private UserFired As Boolean
    Private OriginalValues As New List(Of KeyValuePair(Of Types.CustomAction, String()))

#Region "Form Methods"

    Private Sub CustomList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' set the default button
        Me.AcceptButton = graBottom.Button2

        ' the top image
        panelTop.Image = Common.Theme.GetImage(Enumerations.ImageSize.size32, "32_customactioneditor")

        ' set the image on this form for movement
        cmdMoveActionToTop.Image = Common.Theme.GetImage(Enumerations.ImageSize.size16, "16_movetotop")
        cmdMoveActionUp.Image = Common.Theme.GetImage(Enumerations.ImageSize.size16, "16_moveup")
        cmdMoveActionDown.Image = Common.Theme.GetImage(Enumerations.ImageSize.size16, "16_movedown")
        cmdMoveActionToBottom.Image = Common.Theme.GetImage(Enumerations.ImageSize.size16, "16_movetobottom")
        cmdApplication.Image = Common.Theme.GetImage(Enumerations.ImageSize.size16, "16_folder")
        cmdParameters.Image = Common.Theme.GetImage(Enumerations.ImageSize.size16, "16_customeditor_parameters")

        ' add delegates to the parameters
        For Each ts As ToolStripMenuItem In ctxParameters.Items
            ' Every item in ctxParameters must be a ToolStripMenuItem, because this typed loop
            ' throws on a separator or other item type.
            AddHandler ts.Click, AddressOf ParameterCode_Click
        Next

        ' populate the existing actions
        PopulateActions()

        ' apply the theming
        Common.Theme.Apply(Enumerations.Form.CustomActionEditor)

        ' allows firing of updates
        UserFired = True

    End Sub

    Private Sub CustomList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' remove all handlers
        For Each ts As ToolStripMenuItem In ctxParameters.Items
            ' Removes the handlers added in Load, one per menu item.
            RemoveHandler ts.Click, AddressOf ParameterCode_Click
        Next

        ' put back the values of existing actions when closing without saving
        For Each entry As KeyValuePair(Of Types.CustomAction, String()) In OriginalValues
            entry.Key.Name = entry.Value(0)
            entry.Key.Filename = entry.Value(1)
            entry.Key.Parameters = entry.Value(2)
        Next

        ' remove the static reference to this CustomList
        Common.Forms.CustomList = Nothing

    End Sub

#End Region

#Region "User Interface"

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

        ' UserFired is false while DisplayAction fills the fields, so only the user's typing
        ' reaches SelectedAction and the list item.
        If UserFired Then

            ' set the name
            SelectedAction.Name = txtName.Text

            ' update the item
            lvwActions.SelectedItems(0).Text = SelectedAction.Name

        End If

    End Sub

    Private Sub txtApplication_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApplication.TextChanged
        If UserFired Then
            SelectedAction.Filename = txtApplication.Text
        End If
    End Sub

    Private Sub txtParameters_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParameters.TextChanged
        If UserFired Then
            SelectedAction.Parameters = txtParameters.Text
        End If
    End Sub

    Private Sub cmdApplication_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApplication.Click

        Dim ofdApp As New OpenFileDialog

        ' set the titles for the dialogs
        ofdApp.Title = "Select an application ..."
        ofdApp.Filter = "All Files (*.*)|*.*"

        ' show the dialog
        If ofdApp.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtApplication.Text = ofdApp.FileName
        End If

    End Sub

    Private Sub cmdParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdParameters.Click
        ' Opens the menu just below the button, starting at its left edge.
        ctxParameters.Show(cmdParameters, New Point(1, cmdParameters.Height), ToolStripDropDownDirection.BelowRight)
    End Sub

    ''' <summary>
    ''' The menu item's Text is the placeholder code itself, so renaming a menu item changes what
    ''' gets inserted. It replaces any selected text, or inserts at the caret.
    ''' </summary>
    Private Sub ParameterCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' add the code to the paremeters
        txtParameters.SelectedText = DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Text
    End Sub

    Private Sub lvwActions_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwActions.SelectedIndexChanged

        ' show or hide the panel for editing and also the buttons
        cmdRemoveAction.Enabled = lvwActions.SelectedItems.Count > 0
        ' The editing panel is enabled only while an item is selected. This keeps the TextChanged
        ' handlers from running while SelectedAction is Nothing.
        panelAction.Enabled = lvwActions.SelectedItems.Count > 0

        ' update the buttons accordingly
        Helpers.Controls.MoveItemArrowsUpdate(lvwActions, cmdMoveActionUp, cmdMoveActionDown, cmdMoveActionToTop, cmdMoveActionToBottom)

        ' update the action information
        If lvwActions.SelectedItems.Count = 0 Then
            DisplayAction(Nothing)
        Else
            DisplayAction(DirectCast(lvwActions.SelectedItems(0).Tag, Types.CustomAction))
        End If

    End Sub

    Private Sub cmdMoveActionToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveActionToTop.Click
        ' move the current item to the top of the list
        Helpers.Controls.MoveItemToTop(lvwActions, Nothing)
    End Sub

    Private Sub cmdMoveActionUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveActionUp.Click
        ' move the current item up by 1 place
        Helpers.Controls.MoveItemUp(lvwActions, Nothing)
    End Sub

    Private Sub cmdMoveActionDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveActionDown.Click
        ' move the current item down by 1 place
        Helpers.Controls.MoveItemDown(lvwActions, Nothing)
    End Sub

    Private Sub cmdMoveActionToBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMoveActionToBottom.Click
        ' move the current item right to the bottom of the list
        Helpers.Controls.MoveItemToBottom(lvwActions, Nothing)
    End Sub

    Private Sub cmdAddAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAction.Click

        ' New actions start with a name and "%ip" so they pass the name check, but an application
        ' must still be chosen before saving.
        Dim CustomAction As New Types.CustomAction("Untitled") With {.Parameters = "%ip"}
        Dim lviCustomAction As New ListViewItem(CustomAction.Name) With {.Tag = CustomAction}

        ' add new custom action
        UserFired = False
        lvwActions.Items.Add(lviCustomAction)
        ' Clearing first fires SelectedIndexChanged with no selection. Selecting the new last item
        ' then fires it again, which loads it into the editor.
        lvwActions.SelectedItems.Clear()
        lvwActions.Items(lvwActions.Items.Count - 1).Selected = True
        lvwActions.Items(lvwActions.Items.Count - 1).Focused = True
        txtName.Focus()
        UserFired = True

    End Sub

    Private Sub cmdRemoveAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemoveAction.Click

        ' remove the items selected (go backwards as the selected indexes move down when they are deleted!)
        For i As Integer = lvwActions.Items.Count - 1 To 0 Step -1
            If lvwActions.Items(i).Selected Then
                lvwActions.Items(i).Remove()
            End If
        Next

    End Sub

    Private Sub graBottom_Button2Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button2Clicked

        Dim CustomAction As Types.CustomAction

        ' check that the information isn't blank for all actions
        For Each lviCustomAction As ListViewItem In lvwActions.Items

            ' get the custom action
            CustomAction = DirectCast(lviCustomAction.Tag, Types.CustomAction)

            ' check
            If CustomAction.Name.Length = 0 Then
                ' The first invalid action stops the save, and nothing is written until every
                ' action passes.
                MessageBox.Show("Please ensure that all actions have a valid name.", "Save Actions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If CustomAction.Filename.Length = 0 Then
                MessageBox.Show("Please ensure that all actions have a valid application associated with them.", "Save Actions", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

        Next

        ' save the actions
        SaveActions()
        ' Save runs only after SaveActions has replaced the collection with the list contents.
        Core.Actions.Save()
        OriginalValues.Clear()

        ' update the main screen actions
        Core.Actions.Display()

        ' close this dialog
        Me.Close()

    End Sub

    Private Sub graBottom_Button1Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles graBottom.Button1Clicked
        ' close this dialog
        Me.Close()
    End Sub

    Private Sub PopulateActions()

        ' begin updating the actions
        lvwActions.BeginUpdate()

        ' cleat the current actions in the list
        lvwActions.Items.Clear()

        ' add the existing actions
        If Core.Actions.Custom.Count > 0 Then

            Dim CustomAction As Types.CustomAction
            Dim lviCustomAction As ListViewItem

            ' add items to the container
            For Each CustomAction In Core.Actions.Custom
                ' Tag holds the same object that sits in Core.Actions.Custom, so edits in the text
                ' boxes change it directly; closing without saving puts the recorded values back.
                ' Added, removed or reordered actions are dropped because the collection is rebuilt
                ' in SaveActions and nothing else writes it.
                OriginalValues.Add(New KeyValuePair(Of Types.CustomAction, String())(CustomAction, New String() {CustomAction.Name, CustomAction.Filename, CustomAction.Parameters}))
                lviCustomAction = New ListViewItem(CustomAction.Name) With {.Tag = CustomAction}
                lvwActions.Items.Add(lviCustomAction)
            Next

            ' select the last item retrieved
            lvwActions.Items(lvwActions.Items.Count - 1).Selected = True
            lvwActions.Items(lvwActions.Items.Count - 1).Focused = True

        End If

        ' update the move item arrows
        Helpers.Controls.MoveItemArrowsUpdate(lvwActions, cmdMoveActionUp, cmdMoveActionDown, cmdMoveActionToTop, cmdMoveActionToBottom)

        ' end the update
        lvwActions.EndUpdate()

    End Sub

    Private Sub SaveActions()

        ' clear the current actions list as the ones in the list now will replace them
        Core.Actions.Custom.Clear()

        ' add the actions regardless of if they were changed or not
        For Each lviCustomAction As ListViewItem In lvwActions.Items
            ' The list order becomes the saved order, so the move buttons decide the order of
            ' actions.
            Core.Actions.Custom.Add(DirectCast(lviCustomAction.Tag, Types.CustomAction))
        Next

    End Sub

    ''' <summary>
    ''' UserFired is cleared while the fields are filled, so their TextChanged handlers don't write
    ''' the old action's text into the one being shown. SelectedAction is set only after the fields
    ''' are filled.
    ''' </summary>
    Private Sub DisplayAction(ByVal action As Types.CustomAction)

        ' dont want to fire updates whilst changing action information
        UserFired = False

        ' update the current user selected action
        If action IsNot Nothing Then
            txtName.Text = action.Name
            txtApplication.Text = action.Filename
            txtParameters.Text = action.Parameters
        Else
            txtName.Clear()
            txtApplication.Clear()
            txtParameters.Clear()
            panelAction.Enabled = False
        End If
        SelectedAction = action

        ' resume firing of events
        UserFired = True

    End Sub

#End Region

End Class
End Namespace
