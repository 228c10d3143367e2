Imports System.ComponentModel
Imports System.Globalization
Imports EXT = FW.ExtensionMethods
Imports FW.ExtensionMethods
Imports FW.Forms
Imports FW.Forms.Controls
Imports FW.Forms.Controls.ComboBoxEx
Imports FW.Forms.Controls.ComboBoxEx.ComboBoxExBaseItem
Imports TD.Types
Imports TD.Twitter


Namespace Forms
''' <summary>
''' Edits rule sets through the tbrMain_RuleSet combo box, whose item order and membership become
''' Scoring.List in GuiToSettings. Handlers write back only while userFired is True.
''' </summary>
Friend Class TweetScoreEditor


#Region "Constants"
    ''' <summary>
    ''' The fixed width of the RuleSet ComboBoxEx in the main toolbar.
    ''' </summary>
    Private Const CBORULESET_WIDTH As Integer = 220
#End Region ' Constants


#Region "Members"
    ''' <summary>
    ''' The actual value for the SelectedRuleSet property.
    ''' </summary>
    Private _selectedRuleSet As RuleSet
    ''' <summary>
    ''' The actual value for the SelectedRule property.
    ''' </summary>
    Private _selectedRule As TD.Types.Rules.Rule
    ''' <summary>
    ''' Used to determine how long it takes to traverse through all rules
    ''' within a given rule set when applied to a list of tweets.
    ''' </summary>
    Private ReadOnly timeToRunStopWatch As New Stopwatch
#End Region ' Members


#Region "Properties"
    ''' <summary>
    ''' Retrieves or sets the RuleSet that is currently selected/being edited.
    ''' </summary>
    Friend Property SelectedRuleSet As RuleSet
        Get
            Return _selectedRuleSet
        End Get
        Set(value As RuleSet)
            Dim activeRuleSet As Boolean = (value IsNot Nothing)

            ' Stored before the controls are filled, since PopulateRules and the handlers read
            ' _selectedRuleSet.
            _selectedRuleSet = value

            ' Information
            userFired = False
            txtInformation_Guid.Text = If(activeRuleSet, _selectedRuleSet.Guid, "-")
            If activeRuleSet Then
                txtInformation_LastRun.Text = If(_selectedRuleSet.LastRunDate.HasValue, _selectedRuleSet.LastRunDate.Value.ToString(CultureInfo.CurrentCulture), "- never - ")
            Else
                txtInformation_LastRun.Text = "-"
            End If
            txtInformation_Name.Text = If(activeRuleSet, _selectedRuleSet.Name, "")
            txtInformation_Version.Text = If(activeRuleSet, _selectedRuleSet.Version.ToString, "")
            txtInformation_Notes.Text = If(activeRuleSet, _selectedRuleSet.Notes, "")
            Dim key As String = If(activeRuleSet, _selectedRuleSet.ImageKey, "icon:generic")
            ' A key missing from the main window's image list, such as one from an imported file,
            ' falls back to the generic icon, which PopulateOptions always lists.
            If Not Common.Forms.Main.imlImages.Images.ContainsKey(key) Then key = "icon:generic"
            cboInformation_Icon.SelectItemByKey(key, -1)

            ' Menu Items
            tbrMain_Menu_Save.Enabled = activeRuleSet
            ' tbrMain_Run_Click and tbrMain_Verify_Click use SelectedRuleSet without a null check,
            ' so these stay disabled while it is Nothing. F5 and F6 go through PerformClick, which
            ' does nothing for a disabled item.
            tbrMain_Verify.Enabled = activeRuleSet
            tbrMain_Run.Enabled = activeRuleSet

            ' Rules
            PopulateRules()
            ' Already True at this point if PopulateRules selected a rule, because the
            ' SelectedRule setter re-enables the flag on exit.
            userFired = True
            cmdRules_Rules_Add.Enabled = activeRuleSet
            tbrMain_RemoveRuleSet.Enabled = activeRuleSet
            txtInformation_Name.Enabled = activeRuleSet
            txtInformation_Version.Enabled = activeRuleSet
            cboInformation_Icon.Enabled = activeRuleSet
            txtInformation_Notes.Enabled = activeRuleSet

        End Set
    End Property
    ''' <summary>
    ''' Retrieves or sets the Rule that is currently selected/being edited.
    ''' </summary>
    Public Property SelectedRule As TD.Types.Rules.Rule
        Get
            Return _selectedRule
        End Get
        Set(value As TD.Types.Rules.Rule)
            Dim activeRule As Boolean = (value IsNot Nothing)

            ' Stored before any control is touched, so the handlers raised by the assignments
            ' below already see the new rule.
            _selectedRule = value

            userFired = False

            ' NumericUpDown.Value throws when outside Minimum..Maximum, which the designer sets to
            ' -1024..1024. A stored score beyond that makes this assignment fail, and the like and
            ' retweet totals below work the same way.
            numRules_MatchScore.Value = If(activeRule, _selectedRule.MatchedScore, 0)
            numRules_UnmatchScore.Value = If(activeRule, _selectedRule.UnmatchedScore, 0)
            txtRules_Properties_Regex.Text = If(activeRule, _selectedRule.TextRegexPattern, "")
            If _selectedRule IsNot Nothing Then
                cboRules_Field.SelectItemByData(_selectedRule.Field, -1)
            Else
                cboRules_Field.SelectedIndex = -1
            End If

            If _selectedRule IsNot Nothing Then
                chkRules_Properties_Regex_MatchOnce.Checked = _selectedRule.TextMatchOnce
            End If

            If _selectedRule IsNot Nothing Then
                cboRules_Field_CreatedDate_Operator.SelectItemByData(_selectedRule.CreatedDateComparison, -1)
            Else
                cboRules_Field_CreatedDate_Operator.SelectedIndex = -1
            End If
            If _selectedRule IsNot Nothing Then
                If _selectedRule.CreatedDate.HasValue Then
                    ' The picker's MinDate is 1 January 2006, so an earlier stored date makes this
                    ' assignment throw.
                    dtpRules_Field_CreatedDate.Value = _selectedRule.CreatedDate.Value
                Else
                    ' With userFired False, showing the current time does not write it into the
                    ' rule. CreatedDate stays empty until the user picks the field or changes the picker.
                    dtpRules_Field_CreatedDate.Value = Date.Now
                End If
            Else
                dtpRules_Field_CreatedDate.Value = Date.Now
            End If

            If _selectedRule IsNot Nothing Then
                cboRules_Field_LikeCount_Operator.SelectItemByData(_selectedRule.LikesComparison, -1)
            Else
                cboRules_Field_LikeCount_Operator.SelectedIndex = -1
            End If
            numRules_Field_LikeCount_Total.Value = If(activeRule, _selectedRule.LikesCount, 0)

            If _selectedRule IsNot Nothing Then
                cboRules_Field_RetweetCount_Operator.SelectItemByData(_selectedRule.RetweetsComparison, -1)
            Else
                cboRules_Field_RetweetCount_Operator.SelectedIndex = -1
            End If
            numRules_Field_RetweetCount_Total.Value = If(activeRule, _selectedRule.RetweetCount, 0)

            ' Set True unconditionally. This happens even when the setter runs nested inside the
            ' SelectedRuleSet setter through PopulateRules, so code after such a nested call is no
            ' longer guarded.
            userFired = True

            cmdRules_Rules_MoveToTop.Enabled = activeRule
            cmdRules_Rules_MoveUp.Enabled = activeRule
            cmdRules_Rules_MoveDown.Enabled = activeRule
            cmdRules_Rules_MoveToBottom.Enabled = activeRule
            cmdRules_Rules_Remove.Enabled = activeRule

            cboRules_Field.Enabled = activeRule
            numRules_MatchScore.Enabled = activeRule
            numRules_UnmatchScore.Enabled = activeRule
            panelRules_Field_Text.Enabled = activeRule
            ' The shown field panel writes into SelectedRule, so it is disabled too while there is none.
            If lastSelectedRuleFieldPanel IsNot Nothing Then lastSelectedRuleFieldPanel.Enabled = activeRule

            ' Show the picture explaining that the user should click "Add New Rule"
            ' to begin ONLY when:
            ' - the RuleSet has no Rules
            ' - the RuleSet is active (clicked on within the tbrMain_RuleSet ToolStripComboBoxEx).
            picRules_NoRules.Visible = (lvwRules_Rules.Items.Count = 0 AndAlso SelectedRuleSet IsNot Nothing)
        End Set
    End Property
#End Region ' Properties


#Region "Events (Form)"
    Private Sub TweetScoreEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Register this window within the main application object.
        Startup.App.Forms.Register(Me, FW.AppFramework.AppForms.RegisterFormOptions.CtrlW)

        ' Ensure that the Cancel footer button works as expected
        CancelButton = graFooter.Button1

        ' Make the footer button's font bold; this just makes it a bit easier to see, at a glance.
        graFooter.Button1.Font = New Font(graFooter.Button1.Font, FontStyle.Bold)

        ' Give the columns a simple name; useful for debugging.
        lvwRules_MatchScore.Name = "MatchScore"
        lvwRules_Regex.Name = "Regex"
        lvwRules_UnmatchScore.Name = "UnmatchScore"

        txtInformation_Guid.ForeColor = FW.MetroBackend.ActiveTheme.Colors.AccentLightLight
        txtInformation_LastRun.ForeColor = FW.MetroBackend.ActiveTheme.Colors.AccentLightLight
        labStatus_Value.ForeColor = FW.MetroBackend.ActiveTheme.Colors.AccentDark

        ' Apply settings from previous sessions, if possible
        Startup.App.Settings.System.Columns.Apply(lvwRules_Rules)

        ' Load this class' values/information from the settings file
        SelectedRuleSet = Nothing
        ' Must run before PopulateRuleSets. Selecting a set fills the field, operator and icon
        ' combo boxes by data or key, so their items must already exist.
        PopulateOptions()
        PopulateRuleSets()

        ' Fix the width of the RuleSet ComboBoxEx ToolStripItem
        ' This was originally an option within the Winforms Designer,
        ' but, annoyingly, was reset every time the form was opened!
        tbrMain_RuleSet.Size = New Size With {.Width = CBORULESET_WIDTH,
                                              .Height = tbrMain_RuleSet.Height}

    End Sub
    Private Sub TweetScoreEditor_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        Select Case e.KeyCode
            ' KeyPreview is on, so these keys reach the form even while a text box has focus.
            Case Keys.Help,
                 Keys.F1
                Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_TWEETSCORE)

            Case Keys.Snapshot,
                 Keys.F12
                Common.Gui.ScreenshotForm(Me)

            Case Keys.N
                ' Only Ctrl+N adds a set; N alone does nothing here.
                If e.Control Then tbrMain_AddRuleSet.PerformClick()

            Case Keys.F2
                tabMain.ActiveVerticalTabPage = tabMain_Information
                txtInformation_Name.Focus()
                txtInformation_Name.SelectAll()

            Case Keys.F3
                tabMain.ActiveVerticalTabPage = tabMain_Rules

            Case Keys.F5
                tbrMain_Run.PerformClick()

            Case Keys.F6
                tbrMain_Verify.PerformClick()

        End Select
    End Sub
    Private Sub TweetScoreEditor_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_TWEETSCORE)
    End Sub
    ''' <summary>
    ''' Unlike the footer button, this handler does not call GuiToSettings. Sets added or removed in
    ''' this dialog are not written back from here.
    ''' </summary>
    Private Sub TweetScoreEditor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing


        ' Stop the stopwatch, in case it is still running.
        If timeToRunStopWatch IsNot Nothing Then timeToRunStopWatch.Stop()


        ' Save details that should be persisted across sessions.
        Startup.App.Settings.System.Columns.Update(lvwRules_Rules)

        ' Prevent future (non-dialog) calls to access the form
        ' by setting the global object to NULL.
        Common.Forms._tweetScoreEditor = Nothing

        Scoring.Populate()


    End Sub
#End Region ' Events (Form)


#Region "Events (tbrMain)"
    Private Sub tbrMain_RuleSet_SelectedItemChanged(sender As Object, e As ComboBoxEx.SelectedItemChangedEventArgs) Handles tbrMain_RuleSet.SelectedItemChanged
        Me.SelectedRuleSet = If(tbrMain_RuleSet.SelectedItem IsNot Nothing,
                               DirectCast(DirectCast(tbrMain_RuleSet.SelectedItem, ComboBoxExItem).Data, RuleSet),
                               Nothing)
        ' Saved as Nothing when no set is selected, so PopulateRuleSets then selects the first
        ' set.
        Startup.AppSettings.TweetScore.LastSelectedRuleSetGuid = SelectedRuleSet?.Guid
    End Sub
    Private Sub tbrMain_AddRuleSet_Click(sender As Object, e As EventArgs) Handles tbrMain_AddRuleSet.Click
        ' The name comes from the current count, e.g. three sets give "Rule 4". After a removal
        ' this can repeat an existing name.
        Dim rule As New RuleSet($"Rule {(tbrMain_RuleSet.Items.Count + 1).ToString(CultureInfo.InvariantCulture)}")
        Dim cboItem As ComboBoxExItem = PopulateRuleSet(rule)
        ' Selecting the item runs SelectedItemChanged, which makes it SelectedRuleSet. The tab is
        ' switched afterwards so LastSelectedTabText is recorded on the new set.
        tbrMain_RuleSet.SelectedItem = cboItem
        tabMain.ActiveVerticalTabPage = tabMain_Information
        txtInformation_Name.Focus()
        txtInformation_Name.SelectAll()
    End Sub
    Private Sub tbrMain_RemoveRuleSet_Click(sender As Object, e As EventArgs) Handles tbrMain_RemoveRuleSet.Click
        If SelectedRuleSet IsNot Nothing Then
            ' Auto asks only when the set holds rules, Always asks every time, and any other value
            ' deletes without asking.
            Select Case Startup.AppSettings.Advanced.ConfirmRuleSetDeletion
                Case SettingsClasses.Advanced.RuleSetDeletion.Auto
                    If SelectedRuleSet.Rules.Count > 0 Then
                        ' Only prompt if there are actually Rules within this RuleSet
                        If Startup.App.Message($"The {SelectedRuleSet.Name} Rule Set contains {SelectedRuleSet.Rules.Count.ToString("N0", CultureInfo.CurrentCulture)} Rule(s);|are you sure you want to delete it?",
                                               Nothing,
                                               MessageBoxButtons.YesNo,
                                               MessageBoxIcon.Question,
                                               "\t\", "|") = DialogResult.No Then Exit Sub
                    End If

                Case SettingsClasses.Advanced.RuleSetDeletion.Always
                    If Startup.App.Message($"The {SelectedRuleSet.Name} Rule Set contains {SelectedRuleSet.Rules.Count.ToString("N0", CultureInfo.CurrentCulture)} Rule(s);|are you sure you want to delete it?",
                                           Nothing,
                                           MessageBoxButtons.YesNo,
                                           MessageBoxIcon.Question,
                                           "\t\", "|") = DialogResult.No Then Exit Sub

            End Select
            ' Removes only the combo box entry. The set leaves Scoring.List when GuiToSettings
            ' rebuilds it from the remaining entries.
            tbrMain_RuleSet.RemoveSelectedItem()
            tbrMain_RuleSet.SelectLastItem()
            ' Called directly so SelectedRuleSet and the remembered Guid follow the new selection,
            ' or become Nothing when the last set was removed. This does not depend on whether the
            ' control raised the event.
            tbrMain_RuleSet_SelectedItemChanged(tbrMain_RuleSet, ComboBoxEx.SelectedItemChangedEventArgs.Empty)
        End If
    End Sub
    Private Sub tbrMain_Menu_Load_Click(sender As Object, e As EventArgs) Handles tbrMain_Menu_Load.Click


        Dim successImportedCount As Integer
        Dim anyErrors As Boolean


        dlgOpen.Title = "Load existing RuleSets..."
        dlgOpen.Filter = "Twitter Delitter RuleSet (*.trs)|*.trs|All Files (*.*)|*.*"
        If dlgOpen.ShowDialog(Me) = DialogResult.OK Then

            For Each filePath As String In dlgOpen.FileNames


                ' Load this RuleSet - return either the object (if successfully loaded) or 
                ' nothing with an error code to reference when notifying the user.
                Dim importedRuleSet As (Loaded As Boolean, RuleSet As RuleSet, Response As String) = Scoring.Import(filePath)
                If Not importedRuleSet.Loaded Then

                    ' There was a problem loading this RuleSet
                    Common.Gui.Status($"{filePath.GetFileNameWithoutExtension}: {importedRuleSet.Response}", Common.Gui.StatusSeverity.Warning)
                    Startup.App.Logging.Add($"The {filePath.GetFileNameWithoutExtension} file wasn't loaded: {importedRuleSet.Response}",
                                            FW.AppFramework.Logging.LogLevel.Warning,
                                            "TweetScoreEditor.tbrMain_Menu_Load_Click()")

                    Startup.App.Message($"The {filePath.GetFileNameWithoutExtension} file wasn't loaded because of the following reason:||        {importedRuleSet.Response}",
                                        Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
                    anyErrors = True

                Else ' No errors
                    ' Check first to see if this RuleSet already exists, and if so, confirm with the user
                    ' that it should be replaced.
                    Dim existingRuleSet As RuleSet = Scoring.GetRuleSetByGuid(importedRuleSet.RuleSet.Guid)
                    If existingRuleSet IsNot Nothing Then

                        Dim result As DialogResult = Startup.App.Message($"The selected RuleSet already seems to exist; would you like to replace the '{existingRuleSet.Name}'? See the options below for clarification.||Click YES to overwrite the existing RuleSet.|Click NO skip importing the existing RuleSet.|Click CANCEL to completely abort the importing process.",
                                                                         Nothing, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information, "\t\", "|")
                        Select Case result
                            ' Stops at this file. Sets already processed stay imported, and the
                            ' summary below still reports them when nothing failed.
                            Case DialogResult.Abort, DialogResult.Cancel : Exit For
                            Case DialogResult.Yes
                                ' Replace the existing one with the new one
                                Dim index = Scoring.List.IndexOf(existingRuleSet)
                                If index >= 0 Then
                                    Scoring.List(index) = importedRuleSet.RuleSet
                                    ' Swaps the combo item's Data for the imported object.
                                    ' GuiToSettings rebuilds Scoring.List from the combo items, so
                                    ' without this the old set would be written back on close.
                                    Me.PopulateRuleSet(importedRuleSet.RuleSet)
                                    ' Reassigning refreshes every control from the imported
                                    ' object. Without it the editor would keep writing into the
                                    ' replaced object, which is no longer in Scoring.List or the
                                    ' combo box.
                                    If SelectedRuleSet IsNot Nothing AndAlso SelectedRuleSet.Guid = importedRuleSet.RuleSet.Guid Then
                                        Me.SelectedRuleSet = importedRuleSet.RuleSet
                                    End If
                                Else
                                    Common.Gui.Status("Couldn't find index of RuleSet to replace!", Common.Gui.StatusSeverity.Error)
                                    anyErrors = True
                                End If
                            ' Skips the count, so a declined replacement is not reported as
                            ' imported.
                            Case DialogResult.No : Continue For
                        End Select

                    Else ' A new RuleSet: add it to the list and the combo box
                        Scoring.List.Add(importedRuleSet.RuleSet)
                        tbrMain_RuleSet.SelectedItem = Me.PopulateRuleSet(importedRuleSet.RuleSet)
                    End If
                    successImportedCount += 1
                End If
            Next

            ' Was at least one RuleSet (either partially or completely) loaded OK?
            If Not anyErrors Then
                ' Only reached when no file failed and no replacement went wrong. Any error
                ' suppresses this summary, since each failure already showed its own message.
                Select Case successImportedCount
                    Case 0 : Common.Gui.Status("No RuleSets were imported.", Common.Gui.StatusSeverity.Warning)
                    Case 1 : Common.Gui.Status("Imported one RuleSet.", Common.Gui.StatusSeverity.Information)
                    Case Else : Common.Gui.Status($"Imported {successImportedCount.ToString("N0", CultureInfo.CurrentCulture)} RuleSets.", Common.Gui.StatusSeverity.Information)
                End Select
            End If

        End If

    End Sub
    Private Sub tbrMain_Menu_Save_Click(sender As Object, e As EventArgs) Handles tbrMain_Menu_Save.Click

        dlgSave.Title = "Save RuleSet..."
        dlgSave.Filter = "Twitter Delitter RuleSet (*.trs)|*.trs"
        If dlgSave.ShowDialog(Me) = DialogResult.OK Then

            Dim success = Scoring.Export(SelectedRuleSet, dlgSave.FileName)
            If success.Item1 Then


                ' Pop-out a notification that saving was successful
                tbrMain_Status.Text = "Saved OK!"
                tbrMain_Status.Visible = True
                tbrMain_StatusSeparator.Visible = True
                ' RunAfter hides the label and separator again after 2000 ms. Both callbacks given
                ' do the same thing.
                tbrMain_Status.RunAfter(2000,
                                        Sub()
                                            tbrMain_Status.Visible = False
                                            tbrMain_StatusSeparator.Visible = False
                                        End Sub,
                                        FormExtensions.RunAfterEvent.Invoke,
                                        Sub()
                                            tbrMain_Status.Visible = False
                                            tbrMain_StatusSeparator.Visible = False
                                        End Sub)


            Else ' Saving RuleSet failed; set any applicable error reasons
                Startup.App.Message($"There was an error saving the selected RuleSet to the specified file.||      Error: {success.Item2}",
                                    $"RuleSet: {SelectedRuleSet.Name}",
                                    MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")
            End If

        End If

    End Sub
    Private Sub tbrMain_Menu_SaveToClipboard_Click(sender As Object, e As EventArgs) Handles tbrMain_Menu_SaveToClipboard.Click
    End Sub
    Private Sub tbrMain_Verify_Click(sender As Object, e As EventArgs) Handles tbrMain_Verify.Click
        Dim verifyResult = Scoring.Verify(SelectedRuleSet)
        ' Verify returns True in Item1 when the RuleSet has an error, with the message in Item2. A
        ' False Item1 is the success path below.
        If Not verifyResult.Item1 Then


            ' Pop-out a notification that the RuleSet is OK, then remove it.
            tbrMain_Status.Visible = True
            tbrMain_Status.Text = "Verified OK!"
            tbrMain_StatusSeparator.Visible = True
            ' Disabled for the two seconds the status shows, so F6 or a second click cannot start
            ' another timer. Both callbacks enable it again.
            tbrMain_Verify.Enabled = False
            tbrMain_Status.RunAfter(2000,
                                    Sub()
                                        tbrMain_Status.Visible = False
                                        tbrMain_StatusSeparator.Visible = False
                                        tbrMain_Verify.Enabled = True
                                    End Sub,
                                    FormExtensions.RunAfterEvent.Invoke,
                                    Sub()
                                        tbrMain_Status.Visible = False
                                        tbrMain_StatusSeparator.Visible = False
                                        tbrMain_Verify.Enabled = True
                                    End Sub)

        Else
            Startup.App.Message($"The '{SelectedRuleSet.Name}' RuleSet appears to have an error:||        {verifyResult.Item2}",
                                Nothing, MessageBoxButtons.OK, MessageBoxIcon.Exclamation, "\t\", "|")
        End If
    End Sub
    Private Sub tbrMain_Run_Click(sender As Object, e As EventArgs) Handles tbrMain_Run.Click

        ' Both checks exit before timing, so an empty or fully disabled set never changes the
        ' footer.
        If SelectedRuleSet.Rules.Count = 0 Then
            Startup.App.Message("There needs to be at least one Rule within this RuleSet.",
                                Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information,
                                "\t\", "|")
            Exit Sub
        ElseIf SelectedRuleSet.GetActiveRulesCount() = 0 Then
            Startup.App.Message("While there are Rules within this RuleSet, none of them are actually enabled.||Please enable at least one Rule.",
                                Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information,
                                "\t\", "|")
            Exit Sub
        End If


        ' Run the RuleSet against the tweets, timing how long it takes.
        timeToRunStopWatch.Restart()
        Scoring.Run(SelectedRuleSet)
        timeToRunStopWatch.Stop()


        ' Display the total amount of time it took to complete running the rule set
        ' and traverse through every given tweet.
        labStatus_Header.Text = "Time to Run"
        ' Whole milliseconds with the current culture's group separator, e.g. "1,234ms" in English
        ' (United States).
        labStatus_Value.Text = $"{timeToRunStopWatch.ElapsedMilliseconds.ToString("N0", CultureInfo.CurrentCulture)}ms"
        ' Shown on the first run; later runs only update the text.
        If Not labStatus_Header.Visible Then
            labStatus_Header.Visible = True
            labStatus_Value.Visible = True
        End If


        ' Update the main form's tweet list control
        ' to ensure that the Rule Set takes effect immediately.
        If Common.Forms.Main.IsAvailable Then Common.Forms.Main.lvwTweets.Invalidate()

    End Sub
#End Region ' Events (tbrMain)


#Region "Events (tabMain)"
    Private Sub tabMain_ActiveVerticalTabPageChanged(sender As Object, e As VerticalTabControl.ActiveVerticalTabPageChangedEventArgs) Handles tabMain.ActiveVerticalTabPageChanged
        If _selectedRuleSet IsNot Nothing Then
            ' PopulateRuleSets restores the tab by comparing this text, upper-cased, with "RULES".
            ' Renaming the Rules tab would make it always restore Information.
            _selectedRuleSet.LastSelectedTabText = e.NewTab.Text
        End If
    End Sub
#End Region ' Events (tabMain)


#Region "Events (tabMain.Pages.Information)"
    Private Sub txtInformation_Name_TextChanged(sender As Object, e As EventArgs) Handles txtInformation_Name.TextChanged
        If userFired AndAlso SelectedRuleSet IsNot Nothing Then

            SelectedRuleSet.Name = txtInformation_Name.Text

            ' The rename applies only when the selected combo entry holds this very object.
            Dim rule = DirectCast(tbrMain_RuleSet.SelectedItem, ComboBoxEx.ComboBoxExItem)
            If DirectCast(rule, ComboBoxEx.ComboBoxExBaseItem).Data Is SelectedRuleSet Then
                rule.Text = SelectedRuleSet.Name
                tbrMain_RuleSet.Text = rule.Text ' // FW.Forms.Controls : Required to update the ToolStripComboBoxEx control's TEXT
                tbrMain_RuleSet.Invalidate()
            End If

        End If
    End Sub
    Private Sub txtInformation_Version_TextChanged(sender As Object, e As EventArgs) Handles txtInformation_Version.TextChanged
        ' There is no null check on SelectedRuleSet here. The box is disabled while none is
        ' selected, and text set by the setter arrives with userFired False.
        If userFired Then
            Dim newVersion As New Version
            If Not Version.TryParse(txtInformation_Version.Text, newVersion) Then
                newVersion = New Version(1, 0, 0, 0)
            End If
            SelectedRuleSet.Version = newVersion
        End If
    End Sub
    Private Sub txtInformation_Notes_TextChanged(sender As Object, e As EventArgs) Handles txtInformation_Notes.TextChanged
        If userFired AndAlso SelectedRuleSet IsNot Nothing Then
            SelectedRuleSet.Notes = txtInformation_Notes.Text
        End If
    End Sub
    Private Sub cboInformation_Icon_SelectedItemChanged(sender As Object, e As ComboBoxEx.SelectedItemChangedEventArgs) Handles cboInformation_Icon.SelectedItemChanged
        If userFired AndAlso SelectedRuleSet IsNot Nothing Then
            SelectedRuleSet.ImageKey = CType(e.NewItem, ComboBoxEx.ComboBoxExBaseItem).Key


            ' The Scoring.List doesn't store an image reference; simply the KEY for the
            ' image, as a string. The stored String (KEY) is compared against the images
            ' within the main window's image list.
            Dim refreshRuleSetImage As Boolean = (tbrMain_RuleSet.SelectedItemData IsNot Nothing AndAlso
                                                  Common.Forms.Main.IsAvailable AndAlso
                                                  Common.Forms.Main.imlImages.Images.ContainsKey(SelectedRuleSet.ImageKey) AndAlso
                                                  TypeOf tbrMain_RuleSet.SelectedItem Is ComboBoxEx.ComboBoxExItem)
            ' Updates the toolbar icon only when the main window is open and knows the key. The
            ' key itself is stored either way.
            If refreshRuleSetImage Then
                CType(tbrMain_RuleSet.SelectedItem, ComboBoxEx.ComboBoxExItem).Image = Common.Forms.Main.imlImages.Images(SelectedRuleSet.ImageKey)
                tbrMain_RuleSet.Invalidate()
            End If

        End If
    End Sub
#End Region ' Events (tabMain.Pages.Information)


#Region "Events (tabMain.Pages.Rules)"
    Private Sub cmdRules_Rules_Add_Click(sender As Object, e As EventArgs) Handles cmdRules_Rules_Add.Click

        Dim newRule As New TD.Types.Rules.Rule With {.Parent = SelectedRuleSet}
        SelectedRuleSet.Rules.Add(newRule)
        ' The new rule is appended to Rules and to the list view alike, keeping both in the same
        ' order. SelectedRule follows through lvwRules_Rules_SelectedIndexChanged once the row is
        ' selected, which enables the text panel that the focus below needs.
        PopulateRule(newRule).Select(False, True)

        ' Give focus to this control to make it easier for
        ' the user to simply start typing within the regex textbox
        ' without first needing to tab or click into the control.
        txtRules_Properties_Regex.Focus()
        txtRules_Properties_Regex.SelectAll()

    End Sub
    Private Sub cmdRules_Rules_Remove_Click(sender As Object, e As EventArgs) Handles cmdRules_Rules_Remove.Click

        ' SelectedRule.ListViewItem is read before SelectedRule is cleared. The setter then
        ' disables the rule controls and shows the "Add New Rule" hint once the list is empty.
        If SelectedRuleSet.Rules.Contains(SelectedRule) Then
            SelectedRuleSet.Rules.Remove(SelectedRule)
            lvwRules_Rules.Items.Remove(SelectedRule.ListViewItem)
            SelectedRule = Nothing
        End If
    End Sub
    Private Sub cboRules_Field_SelectedItemChanged(sender As Object, e As ComboBoxEx.SelectedItemChangedEventArgs) Handles cboRules_Field.SelectedItemChanged
        ' Not gated by userFired, so the selection made inside the SelectedRule setter also swaps
        ' in the matching field panel. _selectedRule is assigned before that selection, which is
        ' why switching to no rule leaves the panels alone here.
        If _selectedRule IsNot Nothing Then
            Dim field As TD.Types.Rules.Rule.MatchField = CType(CType(e.NewItem, ComboBoxExBaseItem).Data, TD.Types.Rules.Rule.MatchField)
            If Me.ShowRuleFieldPanel(field) Then

                If panelRules_FieldNotImplemented.Visible Then panelRules_FieldNotImplemented.Visible = False
                ' Field is only written for fields that have a panel. Picking an "n/a" field
                ' leaves the rule's stored Field unchanged while the combo box shows the new
                ' choice.
                _selectedRule.Field = field
                ' A date rule chosen by the user takes the date its picker shows.
                If userFired AndAlso field = Rules.Rule.MatchField.CreatedDate AndAlso Not _selectedRule.CreatedDate.HasValue Then _selectedRule.CreatedDate = dtpRules_Field_CreatedDate.Value

            Else ' Panel for selected Field has yet to be implemented; show "not implemented" message instead!
                panelRules_FieldNotImplemented.BringToFront()
                panelRules_FieldNotImplemented.Visible = True
            End If
        End If
    End Sub
    Private Sub cmdRules_Rules_MoveToTop_Click(sender As Object, e As EventArgs) Handles cmdRules_Rules_MoveToTop.Click
        ' Move the current item to the top; with no item passed,
        ' the routine moves the selected item to the top.
        lvwRules_Rules.MoveItemToTop(Nothing)

        ' Rules must stay in the same order as the list view rows. The move call only reorders the
        ' rows, so the model is reordered here to match.
        SelectedRuleSet.Rules.Remove(SelectedRule)
        SelectedRuleSet.Rules.Insert(0, SelectedRule)

        ' Update the Up, Down, Top and Bottom arrows
        ' individually to take into consideration the item that was selected, and other items.
        lvwRules_Rules.MoveItemArrowsUpdate(cmdRules_Rules_MoveUp, cmdRules_Rules_MoveDown, cmdRules_Rules_MoveToTop, cmdRules_Rules_MoveToBottom)

    End Sub
    Private Sub cmdRules_Rules_MoveUp_Click(sender As Object, e As EventArgs) Handles cmdRules_Rules_MoveUp.Click
        ' Same as with cmdRules_Rules_MoveToTop_Click; handles moving the
        ' selected item up one placement within the ListView.
        Dim moveItemResults = lvwRules_Rules.MoveItemUp(Nothing)

        ' The list view moves first and reports the item's final index, and removing then
        ' reinserting at that index keeps Rules in step. Example: [A, B, C] with C selected gives
        ' NewIndex 1; removing C leaves [A, B], and inserting at 1 gives [A, C, B].
        SelectedRuleSet.Rules.Remove(SelectedRule)
        SelectedRuleSet.Rules.Insert(moveItemResults.NewIndex, SelectedRule)
        lvwRules_Rules.MoveItemArrowsUpdate(cmdRules_Rules_MoveUp, cmdRules_Rules_MoveDown, cmdRules_Rules_MoveToTop, cmdRules_Rules_MoveToBottom)
    End Sub
    Private Sub cmdRules_Rules_MoveDown_Click(sender As Object, e As EventArgs) Handles cmdRules_Rules_MoveDown.Click
        ' Same as with cmdRules_Rules_MoveToTop_Click; handles moving the
        ' selected item down one placement within the ListView.
        Dim moveItemResults = lvwRules_Rules.MoveItemDown(Nothing)

        ' Example: [A, B, C] with A selected gives NewIndex 1; removing A leaves [B, C], and
        ' inserting at 1 gives [B, A, C].
        SelectedRuleSet.Rules.Remove(SelectedRule)
        SelectedRuleSet.Rules.Insert(moveItemResults.NewIndex, SelectedRule)
        lvwRules_Rules.MoveItemArrowsUpdate(cmdRules_Rules_MoveUp, cmdRules_Rules_MoveDown, cmdRules_Rules_MoveToTop, cmdRules_Rules_MoveToBottom)
    End Sub
    Private Sub cmdRules_Rules_MoveToBottom_Click(sender As Object, e As EventArgs) Handles cmdRules_Rules_MoveToBottom.Click
        ' Same as with cmdRules_Rules_MoveToTop_Click; this one is
        ' to move the selected rule to the very bottom of the list.
        lvwRules_Rules.MoveItemToBottom(Nothing)

        ' Add appends, matching the row's move to the last position.
        SelectedRuleSet.Rules.Remove(SelectedRule)
        SelectedRuleSet.Rules.Add(SelectedRule)
        lvwRules_Rules.MoveItemArrowsUpdate(cmdRules_Rules_MoveUp, cmdRules_Rules_MoveDown, cmdRules_Rules_MoveToTop, cmdRules_Rules_MoveToBottom)
    End Sub
    Private Sub picRules_NoRules_Click(sender As Object, e As EventArgs) Handles picRules_NoRules.Click
        ' Hide the "Add New Rule" hint picture.
        picRules_NoRules.Visible = False

    End Sub
    Private Sub lvwRules_Rules_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwRules_Rules.SelectedIndexChanged
        Me.SelectedRule = If(lvwRules_Rules.SelectedItems.Count > 0,
                             CType(lvwRules_Rules.SelectedItems(0).Tag, TD.Types.Rules.Rule),
                             Nothing)
        ' Runs after the SelectedRule setter, which enables all four arrows for any selected rule.
        ' This call then adjusts them for the item's position.
        lvwRules_Rules.MoveItemArrowsUpdate(cmdRules_Rules_MoveUp, cmdRules_Rules_MoveDown, cmdRules_Rules_MoveToTop, cmdRules_Rules_MoveToBottom)
    End Sub
    Private Sub lvwRules_Rules_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles lvwRules_Rules.ItemChecked
        ' Rows added with Checked set can raise ItemChecked. During PopulateRules the flag is
        ' False, so only the user's clicks reach Rule.Enabled.
        If userFired Then
            DirectCast(e.Item.Tag, TD.Types.Rules.Rule).Enabled = e.Item.Checked
        End If
    End Sub
    Private Sub numRules_MatchScore_ValueChanged(sender As Object, e As EventArgs) Handles numRules_MatchScore.ValueChanged
        ' Convert.ToInt32 is exact here because the control has no decimal places and stays within
        ' -1024..1024.
        If userFired AndAlso SelectedRule IsNot Nothing Then SelectedRule.MatchedScore = Convert.ToInt32(numRules_MatchScore.Value)
    End Sub
    Private Sub numRules_UnmatchScore_ValueChanged(sender As Object, e As EventArgs) Handles numRules_UnmatchScore.ValueChanged
        If userFired AndAlso SelectedRule IsNot Nothing Then SelectedRule.UnmatchedScore = Convert.ToInt32(numRules_UnmatchScore.Value)
    End Sub
    Private Sub lnkRules_Properties_Regex_Tester_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkRules_Properties_Regex_Tester.LinkClicked


        ' Online testing tool provided by regexpal.com - a neat way of checking that
        ' the regex Pattern provided is valid and behaves as expected against some
        ' basic tests displayed onscreen.


        ' Load into default browser.
        Startup.App.Locations.Web.Custom("RegexPal").LaunchInBrowser()


    End Sub
    Private Sub txtRules_Properties_Regex_TextChanged(sender As Object, e As EventArgs) Handles txtRules_Properties_Regex.TextChanged
        If userFired AndAlso _selectedRule IsNot Nothing Then

            ' The pattern is kept even when it doesn't compile; TextRegex is then cleared, so the
            ' rule scores nothing until the text is valid again.
            _selectedRule.TextRegexPattern = txtRules_Properties_Regex.Text

            Try
                ' If it isn't a valid pattern this constructor will error out
                _selectedRule.TextRegex = New System.Text.RegularExpressions.Regex(_selectedRule.TextRegexPattern, Startup.AppSettings.Advanced.TweetScoreRegexOptions)
            Catch ex As Exception
                _selectedRule.TextRegex = Nothing
                ' Shows the parse error in the footer. A valid pattern clears it below, which also
                ' hides a shown run time.
                Me.Status(ex.Message, True)
                Exit Sub
            End Try

            Me.Status(Nothing, False)

        End If
    End Sub
    Private Sub chkRules_Properties_Regex_MatchOnce_CheckedChanged(sender As Object, e As EventArgs) Handles chkRules_Properties_Regex_MatchOnce.CheckedChanged
        If userFired AndAlso _selectedRule IsNot Nothing Then
            _selectedRule.TextMatchOnce = chkRules_Properties_Regex_MatchOnce.Checked
        End If
    End Sub
    Private Sub cboRules_Field_CreatedDate_Operator_SelectedItemChanged(sender As Object, e As ComboBoxEx.SelectedItemChangedEventArgs) Handles cboRules_Field_CreatedDate_Operator.SelectedItemChanged

        If userFired Then
            _selectedRule.CreatedDateComparison = CType(CType(cboRules_Field_CreatedDate_Operator.SelectedItem, ComboBoxEx.ComboBoxExItem).Data, TD.Types.Rules.Rule.Comparison)
        End If

    End Sub
    Private Sub dtpRules_Field_CreatedDate_ValueChanged(sender As Object, e As EventArgs) Handles dtpRules_Field_CreatedDate.ValueChanged

        If userFired Then
            _selectedRule.CreatedDate = dtpRules_Field_CreatedDate.Value
        End If

    End Sub
    Private Sub cboRules_Field_LikeCount_Operator_SelectedItemChanged(sender As Object, e As ComboBoxEx.SelectedItemChangedEventArgs) Handles cboRules_Field_LikeCount_Operator.SelectedItemChanged
        If userFired Then
            _selectedRule.LikesComparison = CType(CType(cboRules_Field_LikeCount_Operator.SelectedItem, ComboBoxEx.ComboBoxExItem).Data, TD.Types.Rules.Rule.Comparison)
        End If
    End Sub
    Private Sub numRules_Field_LikeCount_Total_ValueChanged(sender As Object, e As EventArgs) Handles numRules_Field_LikeCount_Total.ValueChanged
        If userFired Then
            _selectedRule.LikesCount = Convert.ToInt32(numRules_Field_LikeCount_Total.Value)
        End If
    End Sub
    Private Sub cboRules_Field_RetweetCount_Operator_SelectedItemChanged(sender As Object, e As ComboBoxEx.SelectedItemChangedEventArgs) Handles cboRules_Field_RetweetCount_Operator.SelectedItemChanged
        If userFired Then
            _selectedRule.RetweetsComparison = CType(CType(cboRules_Field_RetweetCount_Operator.SelectedItem, ComboBoxEx.ComboBoxExItem).Data, TD.Types.Rules.Rule.Comparison)
        End If
    End Sub
    Private Sub numRules_Field_RetweetCount_Total_ValueChanged(sender As Object, e As EventArgs) Handles numRules_Field_RetweetCount_Total.ValueChanged
        If userFired Then
            _selectedRule.RetweetCount = Convert.ToInt32(numRules_Field_RetweetCount_Total.Value)
        End If
    End Sub
    Private Sub numRules_Leave(sender As Object, e As EventArgs) Handles numRules_MatchScore.Leave, numRules_UnmatchScore.Leave, numRules_Field_LikeCount_Total.Leave, numRules_Field_RetweetCount_Total.Leave
        ' Commits typed digits on leaving the box (Mono's NumericUpDown keeps them uncommitted until Enter).
        Dim num = DirectCast(sender, NumericUpDown), value As Decimal
        If Decimal.TryParse(num.Text, value) Then num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, value))
    End Sub
#End Region ' Events (tabMain.Pages.Rules)


#Region "Events (Footer)"
    Private Sub graFooter_Button1Clicked(sender As Object, e As EventArgs) Handles graFooter.Button1Clicked


        ' Apply the information provided to the settings
        ' - AND -
        ' save the settings file.
        GuiToSettings()


        ' Close this window
        Me.Close()

    End Sub
#End Region ' Events (Footer)


#Region "Methods (Populate)"
    ''' <summary>
    ''' Populates the option ComboBoxes with all available fields,
    ''' comparison operators and icons.
    ''' </summary>
    Private Sub PopulateOptions()


        With cboRules_Field
            .BeginUpdate()
            .Items.Clear()

            ' General
            .Items.Add(New ComboBoxEx.ComboBoxExItemSeparator("General"))
            .Items.Add(Rules.Rule.MatchField.Text, "Text", GetTransparentImage16)
            .Items.Add(Rules.Rule.MatchField.CreatedDate, "Created Date", GetTransparentImage16)
            .Items.Add(Rules.Rule.MatchField.FilterLevel, "Filter Level", GetTransparentImage16, "n/a")
            .Items.Add(Rules.Rule.MatchField.IsRetweeted, "Is Retweeted", GetTransparentImage16, "n/a")
            .Items.Add(Rules.Rule.MatchField.Source, "Source", GetTransparentImage16, "n/a")
            .Items.Add(Rules.Rule.MatchField.PossiblySensitive, "Possibly Sensitive", GetTransparentImage16, "n/a")

            ' Counts
            .Items.Add(New ComboBoxEx.ComboBoxExItemSeparator("Counts"))
            .Items.Add(Rules.Rule.MatchField.LikeCount, "Like Count", GetTransparentImage16)
            .Items.Add(Rules.Rule.MatchField.ReplyCount, "Reply Count", GetTransparentImage16, "n/a")
            .Items.Add(Rules.Rule.MatchField.RetweetCount, "Retweet Count",
                       Common.Forms.Main.imlImages.Images("filter:retweet").SetOpacitySaturationBrightness(Startup.AppSettings.Advanced.FilterIconOpacity, 1.0F, 1.0F))
            .Items.Add(Rules.Rule.MatchField.QuoteCount, "Quote Count", GetTransparentImage16, "n/a")

            ' Entities
            .Items.Add(New ComboBoxEx.ComboBoxExItemSeparator("Entities"))
            .Items.Add(Rules.Rule.MatchField.UserMentionEntity,
                       "User Mention",
                       Common.Forms.Main.imlImages.Images("filter:mention").SetOpacitySaturationBrightness(Startup.AppSettings.Advanced.FilterIconOpacity, 1.0F, 1.0F), "n/a")
            .Items.Add(Rules.Rule.MatchField.HashtagEntity,
                       "Hashtag",
                       Common.Forms.Main.imlImages.Images("filter:hashtag").SetOpacitySaturationBrightness(Startup.AppSettings.Advanced.FilterIconOpacity, 1.0F, 1.0F), "n/a")
            .Items.Add(Rules.Rule.MatchField.SymbolEntity, "Symbol", GetTransparentImage16, "n/a")
            .Items.Add(Rules.Rule.MatchField.UrlEntity,
                       "URL",
                       Common.Forms.Main.imlImages.Images("filter:url").SetOpacitySaturationBrightness(Startup.AppSettings.Advanced.FilterIconOpacity, 1.0F, 1.0F), "n/a")
            .Items.Add(Rules.Rule.MatchField.MediaEntity,
                       "Media",
                       Common.Forms.Main.imlImages.Images("filter:media").SetOpacitySaturationBrightness(Startup.AppSettings.Advanced.FilterIconOpacity, 1.0F, 1.0F), "n/a")

            .EndUpdate()
        End With


        With cboRules_Field_CreatedDate_Operator
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(Rules.Rule.Comparison.LessThan, "Older than")
            .Items.Add(Rules.Rule.Comparison.GreaterThan, "Newer than")
            .Items.Add(Rules.Rule.Comparison.Equal, "Equal to")
            .Items.Add(Rules.Rule.Comparison.NotEqual, "Not equal to")
            .EndUpdate()
        End With


        With cboRules_Field_LikeCount_Operator
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(Rules.Rule.Comparison.LessThan, "Fewer than")
            .Items.Add(Rules.Rule.Comparison.GreaterThan, "More than")
            .Items.Add(Rules.Rule.Comparison.Equal, "Equal to")
            .Items.Add(Rules.Rule.Comparison.NotEqual, "Not equal to")
            .EndUpdate()
        End With


        With cboRules_Field_RetweetCount_Operator
            .BeginUpdate()
            .Items.Clear()
            .Items.Add(Rules.Rule.Comparison.LessThan, "Fewer than")
            .Items.Add(Rules.Rule.Comparison.GreaterThan, "More than")
            .Items.Add(Rules.Rule.Comparison.Equal, "Equal to")
            .Items.Add(Rules.Rule.Comparison.NotEqual, "Not equal to")
            .EndUpdate()
        End With


        With cboInformation_Icon
            .BeginUpdate()
            .Items.Clear()
            .Items.Add("<generic>", "icon:generic", Common.Forms.Main.imlImages.Images("icon:generic"))
            .Items.Add("Alcohol", "icon:alcohol", Common.Forms.Main.imlImages.Images("icon:alcohol"))
            .Items.Add("Drugs", "icon:drugs", Common.Forms.Main.imlImages.Images("icon:drugs"))
            .Items.Add("Gun", "icon:gun", Common.Forms.Main.imlImages.Images("icon:gun"))
            .Items.Add("Users", "icon:users", Common.Forms.Main.imlImages.Images("icon:users"))
            .Items.Add("Warning", "icon:warning", Common.Forms.Main.imlImages.Images("icon:warning"))
            .EndUpdate()
        End With


    End Sub
    ''' <summary>
    ''' Renews all details currently stored within
    ''' the Scoring (Scoring.List) with what is contained within 
    ''' this RuleSet (tbrMain_RuleSet ToolStripComboBoxEx).
    ''' </summary>
    Private Sub GuiToSettings()


        ' Remove every RuleSet from the list; we're going to re-add them now.
        Scoring.List.Clear()


        ' Cycle through each item within the RuleSet combobox, adding a
        ' reference of its native RuleSet class to the scoring list.
        '
        ' If the user has removed a RuleSet within this dialog then we've already
        ' cleared all references to the objects (via "Scoring.List.Clear()"), so
        ' re-adding what is currently shown within the RuleSet combobox reflects the
        ' current state of what is within the main Window. 
        For i As Integer = 0 To tbrMain_RuleSet.Items.Count - 1
            ' Every item was added by PopulateRuleSet, so each is a ComboBoxExItem holding a
            ' RuleSet.
            Dim setRuleSet As RuleSet = CType(CType(tbrMain_RuleSet.Items(i), ComboBoxExItem).Data, RuleSet)


            ' Make sure that every RuleSet has at least *something* as a name;
            ' otherwise, someone can go and create a new RuleSet, forget to name
            ' it and it's created but with the name '<untitled>' instead.
            If setRuleSet.Name.IsEmpty(True) Then setRuleSet.Name = "<untitled>"


            ' The combo box order becomes the Scoring.List order that Scoring.Save writes.
            Scoring.List.Add(setRuleSet)
        Next


        ' Save everything to disk
        Scoring.Save()


    End Sub
    ''' <summary>
    ''' Updates the RuleSet ToolStripComboBoxEx with all available rule sets.
    ''' </summary>
    Private Sub PopulateRuleSets()


        ' Clear the RuleSets
        With tbrMain_RuleSet
            .BeginUpdate()
            .Items.Clear()


            ' Add each Rule Set
            Dim defaultComboBoxExItem As ComboBoxExItem = Nothing
            For i As Integer = 0 To Scoring.List.Count - 1
                Dim rule As RuleSet = Scoring.List(i)
                Dim comboBoxExItem = PopulateRuleSet(rule)


                ' If this is the rule set that we're supposed
                ' to select by default, do it!
                If Startup.AppSettings.TweetScore.LastSelectedRuleSetGuid.IsNotEmpty AndAlso rule.Guid = Startup.AppSettings.TweetScore.LastSelectedRuleSetGuid Then
                    defaultComboBoxExItem = comboBoxExItem
                End If
            Next


            ' Falls back to the first set when none matches the remembered Guid. Setting
            ' SelectedItem runs the SelectedItemChanged handler, which fills the editor and stores
            ' this set's Guid.
            .SelectedItem = If(defaultComboBoxExItem IsNot Nothing, defaultComboBoxExItem, .Items(0))
            .EndUpdate()


            ' Set the tab after dropping the default
            ' ruleset in place; otherwise, the info/rule tab
            ' won't be selected.
            If defaultComboBoxExItem IsNot Nothing AndAlso _selectedRuleSet IsNot Nothing AndAlso _selectedRuleSet.LastSelectedTabText.IsNotEmpty Then
                ' Upper-cased with the invariant culture so the stored "Rules" matches regardless
                ' of the user's culture.
                Dim tabName As String = _selectedRuleSet.LastSelectedTabText.ToUpperInvariant
                Select Case tabName
                    Case "RULES" : tabMain.ActiveVerticalTabPage = tabMain_Rules
                    Case Else : tabMain.ActiveVerticalTabPage = tabMain_Information
                End Select
            End If


        End With

    End Sub
    ''' <summary>
    ''' Skins or adds a new RuleSet within the main RuleSet ToolStripComboBoxEx.
    ''' </summary>
    ''' <param name="rule">Represents the RuleSet to add or skin.</param>
    ''' <returns>Returns a new (or existing) ComboBoxExItem to select.</returns>
    Private Function PopulateRuleSet(rule As RuleSet) As ComboBoxExItem


        ' This will iterate through the entire collection of RuleSets to find any that
        ' exist with the same GUID; if there are, the expectation is that the user
        ' wishes to edit the details rather than add a new one.
        '
        ' If no existing RuleSet can be found (based on the Guid value) then add
        ' a new Rule based on the one provided to this function.

        Dim comboBoxItem As ComboBoxExItem = Nothing
        For i As Integer = 0 To tbrMain_RuleSet.Items.Count - 1
            If TypeOf tbrMain_RuleSet.Items(i) Is ComboBoxExItem Then
                comboBoxItem = CType(tbrMain_RuleSet.Items(i), ComboBoxExItem)
                If DirectCast(comboBoxItem.Data, RuleSet).Guid = rule.Guid Then Exit For
                ' Reset so that, when no Guid matches, the last item inspected is not taken as a
                ' match and edited instead of a new entry being added.
                comboBoxItem = Nothing
            End If
        Next


        If comboBoxItem IsNot Nothing Then ' Edit

            comboBoxItem.Text = rule.Name
            comboBoxItem.Image = If(Common.Forms.Main.imlImages.Images.ContainsKey(rule.ImageKey),
                                    Common.Forms.Main.imlImages.Images(rule.ImageKey),
                                    Common.Forms.Main.imlImages.Images("icon:generic"))
            ' Data is replaced with the given object even for an existing entry, and the import
            ' replacement relies on this.
            comboBoxItem.Data = rule

        Else ' Add

            Dim newComboItem As New ComboBoxExItem(rule.Name)
            newComboItem.Data = rule
            comboBoxItem = newComboItem
            comboBoxItem.Image = If(Common.Forms.Main.imlImages.Images.ContainsKey(rule.ImageKey),
                                    Common.Forms.Main.imlImages.Images(rule.ImageKey),
                                    Common.Forms.Main.imlImages.Images("icon:generic"))
            tbrMain_RuleSet.Items.Add(comboBoxItem)

        End If


        ' Return the item that the user should "SelectedItem"
        Return comboBoxItem

    End Function
    ''' <summary>
    ''' Updates the listview with all available rules, providing
    ''' a better graphical interface for viewing details.
    ''' </summary>
    Private Sub PopulateRules()


        ' Clear the list view; this is a non-destructive
        ' call that is only executed on the screen.
        With lvwRules_Rules
            .BeginUpdate()
            .Items.Clear()


            ' Add each rule to the list
            If _selectedRuleSet IsNot Nothing AndAlso _selectedRuleSet.Rules.Count > 0 Then
                For i As Integer = 0 To _selectedRuleSet.Rules.Count - 1
                    ' Rows are added in Rules order, and the move handlers depend on row index and
                    ' rule index matching.
                    PopulateRule(_selectedRuleSet.Rules(i))
                Next
            End If


            .EndUpdate()

            ' If 0 rules or LVW wasn't able to select/focus on anything,
            ' ensure that the rule class also ends up NULL
            If .SelectLastItem Is Nothing Then SelectedRule = Nothing

        End With

    End Sub
    ''' <summary>
    ''' Adds a Rule to the listview, as opposed to repopulating the listview
    ''' itself.
    ''' </summary>
    ''' <param name="rule">Represents the Rule object to add.</param>
    Private Function PopulateRule(rule As TD.Types.Rules.Rule) As ListViewItem
        ' Tag links the row to its rule for the selection and check handlers, and
        ' rule.ListViewItem links back for removal. Sub items follow the column order Regex, Match
        ' Score, Unmatched Score.
        rule.ListViewItem = New ListViewItem(rule.TextRegexPattern) With {
                                                .Checked = rule.Enabled,
                                                .Tag = rule
        }
        rule.ListViewItem.SubItems.Add(rule.MatchedScore.ToString(CultureInfo.CurrentCulture))
        rule.ListViewItem.SubItems.Add(rule.UnmatchedScore.ToString(CultureInfo.CurrentCulture))
        lvwRules_Rules.Items.Add(rule.ListViewItem)
        Return rule.ListViewItem
    End Function
#End Region ' Methods (Populate)


#Region "Methods (GUI)"
    ''' <summary>
    ''' Displayed in the footer of this dialog, provides quick information,
    ''' such as the total amount of time a RuleSet took to execute across
    ''' a given set of Tweets.
    ''' </summary>
    ''' <param name="text">(Optional) Represents the text, if any, to display. If omitted, nothing is shown.</param>
    ''' <param name="isError">(Optional) A value indicating whether <c>text</c> should be displayed using the typical error colour scheme of RED/MAROON.</param>
    Private Sub Status(text As String, Optional isError As Boolean = False)
        labStatus_Header.ForeColor = If(isError, Color.Maroon, SystemColors.ControlDarkDark)
        labStatus_Value.ForeColor = If(isError, Color.Red, SystemColors.ControlText)
        ' Empty text hides both labels, and the colours above are set either way.
        If text.IsEmpty(True) Then
            labStatus_Header.Visible = False
            labStatus_Value.Visible = False
        Else
            labStatus_Header.Text = If(isError, "Error", "Time to Run")
            labStatus_Value.Text = text
            labStatus_Header.Visible = True
            labStatus_Value.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Shows and places focus upon one of several panels containing the
    ''' default controls that can be used to determine how a given Field should
    ''' be honoured for a Tweet object when comparing it against a sample Tweet.
    ''' </summary>
    ''' <param name="field">Represents the Field that is to be checked for and given a score if it evaluates to TRUE.</param>
    ''' <returns>Returns TRUE if a corresponding panel exists and can be brought to the front and given focus, otherwise FALSE.</returns>
    Private Function ShowRuleFieldPanel([field] As Rules.Rule.MatchField) As Boolean


        ' Determine the panel to show.
        ' As this can change depending on what is selected, hiding/showing
        ' of each panel is left until later to ensure that the selected panel
        ' remains visible at all times, regardless of the current ComboBox value.
        Dim newFieldPanel As Panel = Nothing
        ' Source and IsRetweeted have no panel yet. Like unlisted fields, they leave newFieldPanel
        ' Nothing, so the call returns False.
        Select Case [field]
            Case Rules.Rule.MatchField.Text : newFieldPanel = panelRules_Field_Text
            Case Rules.Rule.MatchField.CreatedDate : newFieldPanel = panelRules_Field_CreatedDate
            Case Rules.Rule.MatchField.LikeCount : newFieldPanel = panelRules_Field_LikeCount
            Case Rules.Rule.MatchField.RetweetCount : newFieldPanel = panelRules_Field_RetweetCount
            Case Rules.Rule.MatchField.Source
            Case Rules.Rule.MatchField.IsRetweeted
        End Select


        ' Hide the last panel that was shown (if any exists)
        ' to ensure that the last selected rule field
        ' remains hidden.
        If EXT.ControlExtensions.IsAvailable(lastSelectedRuleFieldPanel) Then
            lastSelectedRuleFieldPanel.Enabled = False
            lastSelectedRuleFieldPanel.Visible = False
        End If


        ' Show the new field panel (or not, if it doesn't exist yet)
        If newFieldPanel Is Nothing Then
            Return False
        Else
            lastSelectedRuleField = [field]
            lastSelectedRuleFieldPanel = newFieldPanel
            newFieldPanel.Enabled = True
            ' All field panels share one location and size, so BringToFront decides which one is
            ' seen.
            newFieldPanel.BringToFront()
            newFieldPanel.Visible = True
            Return True
        End If

    End Function
#End Region ' Methods (GUI)

    ''' <summary>
    ''' Guards every write-back handler. It starts False, so values set by InitializeComponent and
    ''' by the first SelectedRuleSet assignment in Load are not copied into any Rule or RuleSet.
    ''' Both property setters clear it while they fill controls, then set it True again on exit.
    ''' </summary>
    Private userFired As Boolean
    Private lastSelectedRuleField As TD.Types.Rules.Rule.MatchField
    ''' <summary>
    ''' The field panel currently shown. It is Nothing until the first call.
    ''' </summary>
    Private lastSelectedRuleFieldPanel As Panel
End Class
End Namespace
