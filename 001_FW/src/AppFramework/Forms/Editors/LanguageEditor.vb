#Region " Imports "

Imports System.IO
Imports System.Text

#End Region

Namespace AppFramework.Forms.Editors
''' <summary>
''' Lists the texts of the given forms' controls, lets the user translate them and saves them as a
''' language file ("key=text" lines, tab as "\t\" and line break as "|") under App.Locations.Path.Languages.
''' </summary>
Public Class LanguageEditor : Inherits Form

#Region " Types "

    ''' <summary>
    ''' A form whose texts (and tool tips from its <see cref="ToolTip" />) can be translated.
    ''' </summary>
    Public Class TranslatableForm
        Public Sub New(ByVal form As Form, ByVal toolTip As ToolTip)
            Me.Form = form
            Me.ToolTip = toolTip
        End Sub
        Public ReadOnly Property Form As Form
        Public ReadOnly Property ToolTip As ToolTip
    End Class

    ''' <summary>
    ''' What the editor translates.
    ''' </summary>
    Public Class LanguageOptions
        Public Sub New(ParamArray ByVal forms() As TranslatableForm)
            ' The forms are copied into a new list, so more can be added later through
            ' TranslatableForms.
            Me.TranslatableForms = New List(Of TranslatableForm)(forms)
        End Sub
        Public ReadOnly Property TranslatableForms As List(Of TranslatableForm)
    End Class

#End Region

#Region " Fields "

    ''' <summary>
    ''' Used both to list the existing language files and to name the file a language is saved to.
    ''' </summary>
    Private Const EXTENSION As String = ".lng"

    Private ReadOnly app As App
    Private ReadOnly cboLanguage As New ComboBox With {.Width = 200}
    Private ReadOnly dgvTexts As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, .RowHeadersVisible = False}

#End Region

#Region " Constructor "

    Public Sub New(ByVal app As App, ByVal options As LanguageOptions, ByVal excluded As List(Of Object))
        Me.app = app
        Me.Text = "Language Editor"
        Me.ClientSize = New Size(760, 480)
        Me.StartPosition = FormStartPosition.CenterParent

        ' Column order matters: LoadLanguage and btnSave_Click read cells by index, 0 for the key
        ' and 2 for the translation.
        Me.dgvTexts.Columns.Add("Key", "Key")
        Me.dgvTexts.Columns.Add("Original", "Original")
        Me.dgvTexts.Columns.Add("Translation", "Translation")
        ' Key and original text are read-only, so the Translation column is the only one the user
        ' edits.
        Me.dgvTexts.Columns(0).ReadOnly = True
        Me.dgvTexts.Columns(1).ReadOnly = True
        ' One row per collected key; its translation stays empty until a language is loaded or
        ' typed in.
        For Each text As KeyValuePair(Of String, String) In CollectTexts(options, excluded)
            Me.dgvTexts.Rows.Add(text.Key, text.Value, "")
        Next

        If Directory.Exists(app.Locations.Path.Languages) Then
            ' Each existing language is listed by its file name without the extension, e.g.
            ' "German.lng" is listed as "German".
            Me.cboLanguage.Items.AddRange(Directory.GetFiles(app.Locations.Path.Languages, "*" & EXTENSION).Select(Function(f) Path.GetFileNameWithoutExtension(f)).ToArray())
        End If
        ' Selecting a listed language fills the Translation column from its file.
        AddHandler Me.cboLanguage.SelectedIndexChanged, Sub() Me.LoadLanguage(Me.cboLanguage.Text)

        Dim top As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 32, .Padding = New Padding(4)}
        top.Controls.AddRange(New Control() {New Label With {.Text = "Language:", .AutoSize = True, .Margin = New Padding(3, 7, 3, 3)}, Me.cboLanguage})
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        Dim btnClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel}
        Dim btnSave As New Button With {.Text = "Save"}
        AddHandler btnClose.Click, Sub() Me.Close()
        AddHandler btnSave.Click, AddressOf Me.btnSave_Click
        buttons.Controls.AddRange(New Control() {btnClose, btnSave})
        Me.CancelButton = btnClose

        ' Docked controls are laid out in reverse order of adding, so the top and bottom panels
        ' take their space first and the grid fills what remains.
        Me.Controls.Add(Me.dgvTexts)
        Me.Controls.Add(top)
        Me.Controls.Add(buttons)
    End Sub

#End Region

#Region " Texts "

    ''' <summary>
    ''' Returns "form.control[.property]" keys with their current texts, less the excluded objects and their children
    ''' (a control without a name gives no text of its own, but its children and items are visited).
    ''' </summary>
    Friend Shared Function CollectTexts(ByVal options As LanguageOptions, ByVal excluded As List(Of Object)) As List(Of KeyValuePair(Of String, String))
        Dim texts As New List(Of KeyValuePair(Of String, String))
        ' Nothing means that no object is excluded.
        If excluded Is Nothing Then excluded = New List(Of Object)
        For Each target As TranslatableForm In options.TranslatableForms
            ' Each form's Name is the prefix of every key collected from it and its controls.
            CollectControl(target.Form, target.Form.Name, target.ToolTip, excluded, texts)
        Next
        Return texts
    End Function

    Private Shared Sub CollectControl(ByVal control As Control, ByVal formName As String, ByVal toolTip As ToolTip,
                                      ByVal excluded As List(Of Object), ByVal texts As List(Of KeyValuePair(Of String, String)))
        ' Returning here also skips the control's children, tool strip items and context menu,
        ' because all of them are reached only further down.
        If excluded.Contains(control) Then Return
        Dim named As Boolean = Not String.IsNullOrEmpty(control.Name)
        ' The form is keyed by its name alone and any other control as "form.control". For
        ' example, form "frmMain" with button "btnOk" gives "frmMain.btnOk.Text".
        Dim key As String = If(TypeOf control Is Form, formName, formName & "." & control.Name)
        ' Only these control kinds contribute their Text; any other named control can still give a
        ' tool tip, and its children are still visited.
        If named AndAlso (TypeOf control Is Form OrElse TypeOf control Is Label OrElse TypeOf control Is ButtonBase OrElse
           TypeOf control Is GroupBox OrElse TypeOf control Is TabPage) Then Add(texts, key & ".Text", control.Text)
        ' Every named control's tool tip is asked for, but Add drops empty ones, so only controls
        ' with a tool tip give an entry.
        If named AndAlso toolTip IsNot Nothing Then Add(texts, key & ".ToolTip", toolTip.GetToolTip(control))
        If named AndAlso TypeOf control Is ListView Then
            For Each column As ColumnHeader In DirectCast(control, ListView).Columns
                ' Columns are keyed by index, e.g. "frmMain.lvwFiles.Column2.Text", so reordering
                ' a list's columns changes which saved text each one gets.
                If Not excluded.Contains(column) Then Add(texts, String.Format("{0}.Column{1}.Text", key, column.Index), column.Text)
            Next
        End If
        ' Tool strip items are keyed under the form, not under their strip, so two items with the
        ' same name on one form share a key.
        If TypeOf control Is ToolStrip Then CollectItems(DirectCast(control, ToolStrip).Items, formName, excluded, texts)
        If control.ContextMenuStrip IsNot Nothing AndAlso Not excluded.Contains(control.ContextMenuStrip) Then
            CollectItems(control.ContextMenuStrip.Items, formName, excluded, texts)
        End If
        For Each child As Control In control.Controls
            CollectControl(child, formName, toolTip, excluded, texts)
        Next
    End Sub

    Private Shared Sub CollectItems(ByVal items As ToolStripItemCollection, ByVal formName As String,
                                    ByVal excluded As List(Of Object), ByVal texts As List(Of KeyValuePair(Of String, String)))
        For Each item As ToolStripItem In items
            If excluded.Contains(item) OrElse String.IsNullOrEmpty(item.Name) Then Continue For
            Dim key As String = formName & "." & item.Name
            ' An item can be reached more than once, for example through a context menu shared by
            ' several controls. Checking the keys already collected keeps one entry per item name.
            If texts.Any(Function(t) t.Key = key & ".Text" OrElse t.Key = key & ".ToolTipText") Then Continue For
            Add(texts, key & ".Text", item.Text)
            ' A tool tip equal to the item's text is not listed separately.
            If item.ToolTipText <> item.Text Then Add(texts, key & ".ToolTipText", item.ToolTipText)
            ' Drop-down items are walked recursively and keyed under the form like their parents.
            If TypeOf item Is ToolStripDropDownItem Then CollectItems(DirectCast(item, ToolStripDropDownItem).DropDownItems, formName, excluded, texts)
        Next
    End Sub

    Private Shared Sub Add(ByVal texts As List(Of KeyValuePair(Of String, String)), ByVal key As String, ByVal text As String)
        ' Null or empty texts give no entry, so the grid never shows a row with nothing to
        ' translate.
        If Not String.IsNullOrEmpty(text) Then texts.Add(New KeyValuePair(Of String, String)(key, text))
    End Sub

    Private Shared Function Encode(ByVal text As String) As String
        ' Tabs and line breaks are encoded so each translation fits on one "key=text" line. CrLf
        ' is replaced before Lf, so a Windows line break gives one "|" and not two.
        Return text.Replace(vbTab, "\t\").Replace(vbCrLf, "|").Replace(vbLf, "|")
    End Function

    Private Shared Function Decode(ByVal text As String) As String
        ' Each "|" is restored as CrLf, so a translation saved with Lf-only breaks comes back with
        ' CrLf.
        Return text.Replace("\t\", vbTab).Replace("|", vbCrLf)
    End Function

#End Region

#Region " Loading and Saving "

    Private Function LanguageFile(ByVal language As String) As String
        Return Path.Combine(Me.app.Locations.Path.Languages, language & EXTENSION)
    End Function

    ''' <summary>
    ''' Fills the translations from an existing language file.
    ''' </summary>
    Private Sub LoadLanguage(ByVal language As String)
        Dim file As String = Me.LanguageFile(language)
        If Not System.IO.File.Exists(file) Then Return
        Dim saved As New Dictionary(Of String, String)
        For Each line As String In System.IO.File.ReadAllLines(file, Encoding.UTF8)
            ' The key ends at the first "=", so a translation may itself contain "=". A line
            ' without "=", or starting with one, is skipped, and a repeated key keeps its last
            ' value.
            Dim split As Integer = line.IndexOf("="c)
            If split > 0 Then saved(line.Substring(0, split)) = Decode(line.Substring(split + 1))
        Next
        For Each row As DataGridViewRow In Me.dgvTexts.Rows
            Dim translation As String = Nothing
            ' A row whose key is missing from the file is cleared, so translations from a
            ' previously loaded language do not remain.
            row.Cells(2).Value = If(saved.TryGetValue(CStr(row.Cells(0).Value), translation), translation, "")
        Next
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Commits a cell still being edited; without this, the last typed translation would be
        ' left out of the file.
        Me.dgvTexts.EndEdit()
        ' The typed name becomes the file name, so characters not allowed in file names are
        ' dropped. For example, "Deutsch/AT" is saved as "DeutschAT".
        Dim language As String = String.Concat(Me.cboLanguage.Text.Trim().Where(Function(c) Not Path.GetInvalidFileNameChars().Contains(c)))
        If language.Length = 0 Then
            Me.app.Message("Enter the name of the language first.")
            Return
        End If
        Dim lines As New StringBuilder
        For Each row As DataGridViewRow In Me.dgvTexts.Rows
            Dim translation As String = CStr(row.Cells(2).Value)
            ' Rows left untranslated are not written, so the file holds only keys that have a
            ' translation.
            If Not String.IsNullOrEmpty(translation) Then lines.AppendLine(String.Format("{0}={1}", row.Cells(0).Value, Encode(translation)))
        Next
        Try
            Directory.CreateDirectory(Me.app.Locations.Path.Languages)
            ' Written as UTF-8 without a byte order mark, replacing any existing file;
            ' LoadLanguage reads it back as UTF-8.
            System.IO.File.WriteAllText(Me.LanguageFile(language), lines.ToString(), New UTF8Encoding(False))
            ' A newly named language joins the list, so it can be selected and reloaded without
            ' reopening the editor.
            If Not Me.cboLanguage.Items.Contains(language) Then Me.cboLanguage.Items.Add(language)
            Me.app.Message(String.Format("The language ""{0}"" has been saved to:||{1}", language, Me.LanguageFile(language)))
        Catch ex As Exception
            ' Any failure is shown to the user and the editor stays open, so the translations
            ' typed so far are kept.
            Me.app.Message(String.Format("The language could not be saved: {0}", ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

End Class
End Namespace
