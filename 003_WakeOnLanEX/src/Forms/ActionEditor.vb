' Runs a dialog that lists the custom actions as checkable, reorderable list items, each item's
' Tag holding its CustomAction, beside a panel that edits the selected one. PopulateActions fills
' the list on load and snapshots each action's name, file and parameters. Text boxes and label
' edits then write straight into the tagged object, and the userFired flag keeps programmatic text
' changes from echoing back. Removals are queued until Save, which validates enabled actions,
' rebuilds Core.Actions.Custom in list order through SaveActions, persists, redisplays and clears
' the snapshot so that the restore in FormClosing leaves saved edits alone.
Imports FW
Imports FW.ExtensionMethods
Imports FW.Forms
Imports WakeOnLanEX.Common
Imports WakeOnLanEX.Core
Imports WakeOnLanEX.Types

Namespace Forms
''' <summary>
''' Edits the custom action list. Name, file and parameter edits go straight into the CustomAction
''' objects held in item tags, and closing without saving puts their recorded values back.
''' Membership and order are written back only by Save.
''' </summary>
Friend Class ActionEditor

    Private _selectedAction As CustomAction
    ''' <summary>
    ''' Setting this loads the action into the text boxes with userFired off, so their TextChanged
    ''' handlers do not write the same values back. Nothing clears the boxes, disables the panel and
    ''' hides the reference label.
    ''' </summary>
    Public Property SelectedAction As CustomAction
        Get
            Return Me._selectedAction
        End Get
        Set(ByVal value As CustomAction)
            Me._selectedAction = value
            Me.userFired = False
            If Me._selectedAction IsNot Nothing Then
                Me.txtName.Text = Me._selectedAction.Name
                Me.txtApplication.Text = Me._selectedAction.Filename
                Me.txtParameters.Text = Me._selectedAction.Parameters

                ' The message depends on the count: 0 gives the "no device events" text, 1 the
                ' single-device text, and 3 formats the number 3 into the general message.
                Dim referenceCount As Integer = Core.Actions.GetActionReferenceCount(Me._selectedAction)
                Select Case referenceCount

                    Case 0
                        Me.labReferenceCount.Text = "No device events are currently using this action"
                    Case 1
                        Me.labReferenceCount.Text = "One device's event is currently using this action"
                    Case Else
                        Me.labReferenceCount.Text = String.Format("There events of {0} devices using this action", referenceCount.ToString())

                End Select
            Else

                Me.txtName.Clear()
                Me.txtApplication.Clear()
                Me.txtParameters.Clear()

                Me.panelAction.Enabled = False
                Me.labReferenceCount.Text = ""

            End If

            Me.labReferenceCount.Visible = (_selectedAction IsNot Nothing)
            ' Re-armed only after the boxes are filled, so later typing goes into the newly
            ' selected action.
            Me.userFired = True
        End Set
    End Property

#Region "Fields"

    Private WithEvents windowButtonHelp As FW.Forms.Controls.Metro.WindowButtons.HelpButton

    ''' <summary>
    ''' Actions taken out of the list, handed to Core.Actions.RemoveCustomAction only by
    ''' SaveActions; closing without saving simply drops them.
    ''' </summary>
    Private removedActions As List(Of CustomAction) = New List(Of CustomAction)
    ''' <summary>
    ''' Name, file and parameters of each listed action as loaded, until Save.
    ''' </summary>
    Private originalValues As List(Of KeyValuePair(Of CustomAction, String())) = New List(Of KeyValuePair(Of CustomAction, String()))
    ''' <summary>
    ''' True only while changes come from the user. It stays False through Load until
    ''' PopulateActions has finished, so giving loaded items their Checked state does not write
    ''' IsEnabled back.
    ''' </summary>
    Private userFired As Boolean

#End Region

#Region "Window"

    Private Sub ActionEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        SetAccents(True)

        Me.windowButtonHelp = New FW.Forms.Controls.Metro.WindowButtons.HelpButton(True) With {
          .MarginTop = 1,
          .ToolTip = "Display the online documentation for this window..."
        }
        Me.WindowButtonsCollection.Buttons.Add(Me.windowButtonHelp)

        Me.tbrActions.RenderMode = ToolStripRenderMode.Professional
        MetroBackend.ActiveTheme.Apply(Me.ctxParameters)

        Me.cmdSave.Font = New Font(cmdSave.Font, FontStyle.Bold)
        Me.txtName.SetCueBanner("The name for the action...")
        Me.txtApplication.SetCueBanner("The exe to run/data file to open/URL to visit...")
        Me.txtParameters.SetCueBanner("Optional parameters if application is executable...")

        ' Each menu item inserts its own shortcut display string into the parameters box; these
        ' handlers are detached again in FormClosing.
        For Each ctrl As ToolStripMenuItem In Me.ctxParameters.Items
            AddHandler ctrl.Click, AddressOf ParameterCode_Click
        Next

        Me.AddFormDragger(Me.graFooter)
        Me.PopulateActions()
        Me.userFired = True

    End Sub

    Private Sub ActionEditor_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.SetAccents(True)
    End Sub

    Private Sub ActionEditor_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.SetAccents(False)
    End Sub

    Private Sub ActionEditor_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        For Each ctrl As ToolStripMenuItem In Me.ctxParameters.Items
            RemoveHandler ctrl.Click, AddressOf ParameterCode_Click
        Next

        ' After a successful Save the list is empty and nothing is reverted; otherwise each loaded
        ' action gets its recorded name, file and parameters back. Actions added in this session
        ' and IsEnabled changes are not part of the snapshot.
        For Each entry As KeyValuePair(Of CustomAction, String()) In Me.originalValues
            entry.Key.Name = entry.Value(0)
            entry.Key.Filename = entry.Value(1)
            entry.Key.Parameters = entry.Value(2)
        Next

        Me.RemoveFormDragger(Me.graFooter)
        ' Clears the shared reference that Common.Forms holds for this editor.
        Common.Forms.ActionEditor = Nothing

    End Sub

    Private Sub windowButtonHelp_Clicked(ByVal sender As Object, ByVal e As FW.Forms.Controls.Metro.WindowButtons.Button.ClickedEventArgs) Handles windowButtonHelp.Clicked
        Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_ACTION_EDITOR)
    End Sub

#End Region

#Region "Actions list"

    Private Sub lvwActions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwActions.SelectedIndexChanged
        Me.tbrActions_Remove.Enabled = (Me.lvwActions.SelectedItems.Count > 0)
        Me.panelAction.Enabled = (Me.lvwActions.SelectedItems.Count > 0)
        ' The move buttons are re-evaluated against the new selection so they match the selected
        ' item's position.
        Me.lvwActions.MoveItemArrowsUpdate(Me.tbrActions_MoveUp, Me.tbrActions_MoveDown, Me.tbrActions_MoveToTop, Me.tbrActions_MoveToBottom)
        If (Me.lvwActions.SelectedItems.Count = 0) Then
            Me.SelectedAction = Nothing
        Else
            ' Only the first selected item feeds the edit panel, even when several are selected.
            Me.SelectedAction = CType((Me.lvwActions.SelectedItems(0).Tag), CustomAction)
        End If
    End Sub

    Private Sub lvwActions_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvwActions.ItemChecked
        ' Ignored while userFired is off, so checks set by code during load or add leave IsEnabled
        ' alone.
        If Me.userFired AndAlso e.Item IsNot Nothing Then
            CType(e.Item.Tag, CustomAction).IsEnabled = e.Item.Checked
        End If
    End Sub

    Private Sub lvwActions_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvwActions.AfterLabelEdit
        ' A label rejected by IsEmpty(True) cancels the edit and keeps the old name.
        If (e.Label.IsEmpty(True)) Then
            e.CancelEdit = True
        Else
            Me.userFired = False
            Me.lvwActions.Items.Item(e.Item).Text = e.Label
            CType(Me.lvwActions.Items.Item(e.Item).Tag, CustomAction).Name = e.Label
            ' The name box is synced only when the renamed item is the one being edited; userFired
            ' is off so txtName_TextChanged does not write the name a second time.
            If (Me.lvwActions.SelectedItems.Count > 0 AndAlso Me.SelectedAction IsNot Nothing AndAlso Me.SelectedAction Is Me.lvwActions.Items.Item(e.Item).Tag) Then
                Me.txtName.Text = e.Label
            End If
            Me.userFired = True
        End If
    End Sub

#End Region

#Region "Toolstrip"

    Private Sub tbrActions_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrActions_Add.Click
        ' New actions are refused once the list holds Features.TotalCustomActions items, counting
        ' enabled and disabled ones alike.
        If (Me.lvwActions.Items.Count < Features.TotalCustomActions) Then

            ' New actions default to the "%ip" parameter and an upper-case GUID string as their
            ' identifier.
            Dim acv As CustomAction = New CustomAction("Untitled") With {
              .Parameters = "%ip",
              .Guid = System.Guid.NewGuid().ToString().ToUpperInvariant()
            }

            Dim item As New ListViewItem(acv.Name) With {
              .Tag = acv
            }

            Me.userFired = False
            Me.lvwActions.Items.Add(item)
            Me.lvwActions.SelectedItems.Clear()
            Me.lvwActions.Items.Item(Me.lvwActions.Items.Count - 1).Selected = True
            Me.lvwActions.Items.Item(Me.lvwActions.Items.Count - 1).Focused = True
            ' Checked mirrors the new action's IsEnabled so the box matches the object.
            Me.lvwActions.Items.Item(Me.lvwActions.Items.Count - 1).Checked = acv.IsEnabled
            Me.txtName.Focus()
            Me.userFired = True

        Else
            Messages.Feat.CustomActionsLimitReached()
        End If
    End Sub

    Private Sub tbrActions_Remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrActions_Remove.Click
        Dim removes As Boolean
        ' Walks backwards so removing an item does not shift the indices still to be visited.
        For i As Integer = Me.lvwActions.Items.Count - 1 To 0 Step -1
            If (Me.lvwActions.Items(i).Selected = True) Then
                removedActions.Add(CType(Me.lvwActions.Items(i).Tag, CustomAction))
                Me.lvwActions.Items(i).Remove()
                removes = True
            End If
        Next
        If removes Then Me.lvwActions.SelectLastItem()
    End Sub

    Private Sub tbrActions_MoveToTop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrActions_MoveToTop.Click
        ' Moves change only the list order; Core.Actions.Custom takes that order when SaveActions
        ' runs.
        Me.lvwActions.MoveItemToTop(Nothing)
    End Sub

    Private Sub tbrActions_MoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrActions_MoveUp.Click
        Me.lvwActions.MoveItemUp(Nothing)
    End Sub

    Private Sub tbrActions_MoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrActions_MoveDown.Click
        Me.lvwActions.MoveItemDown(Nothing)
    End Sub

    Private Sub tbrActions_MoveToBottom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbrActions_MoveToBottom.Click
        Me.lvwActions.MoveItemToBottom(Nothing)
    End Sub

#End Region

#Region "Action options"

    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        If Me.userFired Then
            ' Runs only after the setter has loaded an action and re-armed userFired, which is
            ' what lets it assume a selected action and a selected item exist.
            Me.SelectedAction.Name = Me.txtName.Text
            Me.lvwActions.SelectedItems(0).Text = Me.SelectedAction.Name
        End If
    End Sub

    Private Sub txtApplication_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtApplication.TextChanged
        If Me.userFired Then Me.SelectedAction.Filename = Me.txtApplication.Text
    End Sub

    Private Sub txtParameters_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtParameters.TextChanged
        If Me.userFired Then Me.SelectedAction.Parameters = Me.txtParameters.Text
    End Sub

    Private Sub cmdApplication_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdApplication.Click
        Using opfBrowse As OpenFileDialog = New OpenFileDialog With {
          .Title = "Select an application ...",
          .Filter = "All Files (*.*)|*.*"
        }
            If opfBrowse.ShowDialog(Me) = DialogResult.OK Then
                ' Assigning Text raises txtApplication_TextChanged, which stores the chosen path
                ' in the selected action.
                Me.txtApplication.Text = opfBrowse.FileName
            End If
        End Using
    End Sub

    Private Sub cmdParameters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdParameters.Click
        Me.ctxParameters.Show(Me.cmdParameters, New Point(0, Me.cmdParameters.Height + 1), ToolStripDropDownDirection.BelowRight)
    End Sub

    Private Sub ParameterCode_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Replaces any selected text, or inserts at the caret when nothing is selected.
        Me.txtParameters.SelectedText = DirectCast(sender, ToolStripMenuItem).ShortcutKeyDisplayString
    End Sub
#End Region

#Region "Ok/Cancel buttons"

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim customAction As CustomAction
        ' The counter starts at 1, so with a limit of 3 the first three enabled actions are
        ' validated (counter 1→2, 2→3, then 3>=3 exits) and any enabled actions after them are not
        ' checked.
        Dim totalEnabledActions As Integer = 1

        For Each item As ListViewItem In Me.lvwActions.Items
            customAction = CType(item.Tag, CustomAction)
            If customAction.IsEnabled Then
                If (customAction.Name.IsEmpty(True)) Then
                    Startup.App.Message("Please ensure that all actions have a valid name.", "Save Actions", MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
                    Return
                End If
                If (customAction.Filename.IsEmpty(True)) Then
                    Startup.App.Message(String.Format("The {0} action does not appear to have a valid application specified.", customAction.Name), "Save Actions", MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
                    Return
                End If
                If (totalEnabledActions >= Features.TotalCustomActions) Then Exit For
                totalEnabledActions += 1
            End If
        Next

        ' SaveActions must run before Actions.Save so the stored list already reflects list order
        ' and removals. Clearing originalValues comes before the close that DialogResult triggers,
        ' so FormClosing does not revert the saved values.
        Me.SaveActions()
        Actions.Save()
        Me.originalValues.Clear()
        Actions.Display()
        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

#End Region

#Region "Methods"

    Private Sub PopulateActions()

        ' BeginUpdate and EndUpdate bracket the refill so the list redraws once rather than for
        ' each item.
        Me.lvwActions.BeginUpdate()
        Me.lvwActions.Items.Clear()

        If (Core.Actions.Custom.Count > 0) Then

            For Each Action As CustomAction In Core.Actions.Custom
                Me.originalValues.Add(New KeyValuePair(Of CustomAction, String())(Action, New String() {Action.Name, Action.Filename, Action.Parameters}))
                Dim item As ListViewItem = New ListViewItem(Action.Name) With {
                  .Checked = Action.IsEnabled,
                  .Tag = Action
                }
                Me.lvwActions.Items.Add(item)
            Next

            ' Guarded by the count check, because on an empty list Count - 1 would be -1.
            Me.lvwActions.Items.Item(Me.lvwActions.Items.Count - 1).Selected = True
            Me.lvwActions.Items.Item(Me.lvwActions.Items.Count - 1).Focused = True

        End If

        Me.lvwActions.MoveItemArrowsUpdate(Me.tbrActions_MoveUp, Me.tbrActions_MoveDown, Me.tbrActions_MoveToTop, Me.tbrActions_MoveToBottom)

        Me.lvwActions.EndUpdate()

    End Sub

    Private Sub SaveActions()
        ' Rebuilt from scratch in list order, so the list's order and membership become the stored
        ' ones.
        Core.Actions.Custom.Clear()
        Dim totalEnabledActions As Integer = 1
        For Each item As ListViewItem In Me.lvwActions.Items
            Core.Actions.Custom.Add(CType(item.Tag, CustomAction))
            ' This counter counts every item, enabled or not; with a limit of 3, items one to
            ' three are added and the loop then exits.
            If (totalEnabledActions >= Features.TotalCustomActions) Then Exit For
            totalEnabledActions += 1
        Next

        For Each action As CustomAction In removedActions
            ' Each queued action goes to RemoveCustomAction, and its result is written to the
            ' console.
            Console.WriteLine(Core.Actions.RemoveCustomAction(action).ToString())
        Next
    End Sub

    Private Sub SetAccents(ByVal active As Boolean)
        ' Accent colours apply only under the Metro toolbar style: the footer takes AccentLight
        ' while the window is active and ControlLightLight otherwise.
        If Common.Settings.Main.Gui.ToolbarStyle = Enumerations.ToolbarStyle.Metro Then

            MetroBackend.ActiveTheme.Apply(Me.tbrActions)

            Me.graFooter.BackColor = (If(active, MetroBackend.ActiveTheme.Colors.AccentLight, MetroBackend.ActiveTheme.Colors.ControlLightLight))

        End If
    End Sub

#End Region

End Class
End Namespace
