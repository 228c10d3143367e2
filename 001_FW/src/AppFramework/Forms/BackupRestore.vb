#Region " Imports "

Imports System.IO
Imports System.IO.Compression
Imports System.Text

#End Region

Namespace AppFramework.Forms
''' <summary>
''' Lists App.Settings.BackupRestore.Locations by category; backs the chosen ones up into one zip
''' archive and restores such an archive to the places its files came from.
''' </summary>
Public Class BackupRestore : Inherits Form

#Region " Fields "

    ''' <summary>
    ''' The archive entry listing "index TAB F|D TAB original path" for each backed-up location.
    ''' </summary>
    Private Const MANIFEST As String = "backup-manifest.txt"

    Private ReadOnly app As App
    ''' <summary>
    ''' Each item's Tag holds the String() of paths for one location; the ticked items decide what
    ''' btnBackup_Click archives.
    ''' </summary>
    Private ReadOnly lvwLocations As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .CheckBoxes = True, .FullRowSelect = True}

#End Region

#Region " Constructor "

    Public Sub New(ByVal app As App)
        Me.app = app
        Me.Text = "Backup & Restore"
        Me.ClientSize = New Size(620, 380)
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False

        Me.lvwLocations.Columns.Add("Name", 150)
        Me.lvwLocations.Columns.Add("Description", 220)
        Me.lvwLocations.Columns.Add("Location", 230)
        Me.lvwLocations.SmallImageList = New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}
        Dim groups As New Dictionary(Of String, ListViewGroup)
        For Each entry In app.Settings.BackupRestore.Locations
            ' Entries without a category fall into the group keyed by the empty string, so they
            ' share one group; the dictionary creates each category's group only once.
            Dim category As String = If(entry.Category, "")
            If Not groups.ContainsKey(category) Then
                groups.Add(category, New ListViewGroup(category))
                Me.lvwLocations.Groups.Add(groups(category))
            End If
            Dim paths As String() = entry.Paths
            ' Items start ticked, so every location is backed up unless the user unticks it; the
            ' Location column shows all paths joined by "; ".
            Dim item As New ListViewItem(New String() {entry.Name, entry.Description, String.Join("; ", paths)}, groups(category)) With {.Tag = paths, .Checked = True}
            If entry.Icon IsNot Nothing Then
                Me.lvwLocations.SmallImageList.Images.Add(entry.Icon)
                ' The icon was appended last, so its index is the image count minus one.
                item.ImageIndex = Me.lvwLocations.SmallImageList.Images.Count - 1
            End If
            Me.lvwLocations.Items.Add(item)
        Next

        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(4)}
        Dim btnClose As New Button With {.Text = "Close", .DialogResult = DialogResult.Cancel}
        Dim btnRestore As New Button With {.Text = "Restore...", .AutoSize = True}
        Dim btnBackup As New Button With {.Text = "Backup...", .AutoSize = True}
        AddHandler btnRestore.Click, AddressOf Me.btnRestore_Click
        AddHandler btnBackup.Click, AddressOf Me.btnBackup_Click
        ' With right-to-left flow the first control added sits at the right edge: Close, then
        ' Restore, then Backup towards the left.
        buttons.Controls.AddRange(New Control() {btnClose, btnRestore, btnBackup})
        Me.CancelButton = btnClose

        ' The fill list is added before the bottom panel; WinForms docks the later control first,
        ' so the panel takes its strip and the list fills the rest.
        Me.Controls.Add(Me.lvwLocations)
        Me.Controls.Add(buttons)
    End Sub

#End Region

#Region " Archive "

    ''' <summary>
    ''' Writes the files and folders at <paramref name="paths" /> into a new zip archive; returns the number of files.
    ''' </summary>
    Public Shared Function CreateBackup(ByVal archiveFile As String, ByVal paths As IEnumerable(Of String)) As Integer
        ' ZipFile.Open in Create mode will not open an existing file, so an old archive with the
        ' same name is deleted first.
        If File.Exists(archiveFile) Then File.Delete(archiveFile)
        Dim count As Integer
        Dim index As Integer
        Dim manifestText As New StringBuilder
        Using archive As ZipArchive = ZipFile.Open(archiveFile, ZipArchiveMode.Create)
            ' Paths are made absolute and duplicates are dropped, so a location named twice is
            ' archived once.
            For Each location As String In paths.Select(Function(p) Path.GetFullPath(p)).Distinct()
                If File.Exists(location) Then
                    ' Example: with index 0, C:\data\a.cfg becomes entry "0/a.cfg" and the
                    ' manifest line "0 tab F tab C:\data\a.cfg".
                    archive.CreateEntryFromFile(location, String.Format("{0}/{1}", index, Path.GetFileName(location)))
                    manifestText.AppendFormat("{0}{1}F{1}{2}", index, vbTab, location).AppendLine()
                    count += 1
                ElseIf Directory.Exists(location) Then
                    ' Trailing separators are trimmed so that RelativeName skips exactly one
                    ' separator: root C:\data and file C:\data\sub\x.txt give entry "1/sub/x.txt"
                    ' for index 1.
                    Dim root As String = location.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar)
                    For Each folder As String In Directory.GetDirectories(root, "*", SearchOption.AllDirectories)
                        ' Folder entries end in "/", which lets the restore recreate empty
                        ' folders.
                        archive.CreateEntry(String.Format("{0}/{1}/", index, RelativeName(root, folder)))
                    Next
                    For Each fileName As String In Directory.GetFiles(root, "*", SearchOption.AllDirectories)
                        archive.CreateEntryFromFile(fileName, String.Format("{0}/{1}", index, RelativeName(root, fileName)))
                        count += 1
                    Next
                    manifestText.AppendFormat("{0}{1}D{1}{2}", index, vbTab, root).AppendLine()
                Else
                    ' A path that no longer exists is skipped without using up an index, so the
                    ' manifest indices stay consecutive.
                    Continue For
                End If
                index += 1
            Next
            ' The manifest is written last, as UTF-8 without a byte order mark; it is not counted
            ' in the result, and neither are folder entries.
            Using writer As New StreamWriter(archive.CreateEntry(MANIFEST).Open(), New UTF8Encoding(False))
                writer.Write(manifestText.ToString())
            End Using
        End Using
        Return count
    End Function

    ''' <summary>
    ''' Puts the files of a backup archive back where they came from; returns the number of files.
    ''' </summary>
    Public Shared Function RestoreBackup(ByVal archiveFile As String) As Integer
        Dim count As Integer
        Using archive As ZipArchive = ZipFile.OpenRead(archiveFile)
            Dim manifestEntry As ZipArchiveEntry = archive.GetEntry(MANIFEST)
            ' An archive without the manifest is rejected before anything on disk changes.
            If manifestEntry Is Nothing Then Throw New InvalidDataException("The file is not a backup archive.")
            Dim origins As New Dictionary(Of String, String())
            Using reader As New StreamReader(manifestEntry.Open(), Encoding.UTF8)
                Do While reader.Peek() >= 0
                    Dim parts As String() = reader.ReadLine().Split(ControlChars.Tab)
                    ' Lines that do not split into exactly three parts, such as a blank one, are
                    ' ignored; if an index repeats, its last line wins.
                    If parts.Length <> 3 Then Continue Do
                    origins(parts(0)) = parts
                    ' Folder roots are created first, so a backed-up folder that held nothing
                    ' comes back too.
                    If parts(1) = "D" Then Directory.CreateDirectory(parts(2))
                Loop
            End Using
            For Each entry As ZipArchiveEntry In archive.Entries
                Dim slash As Integer = entry.FullName.IndexOf("/"c)
                ' Only entries of the form "index/..." whose index is in the manifest are
                ' restored; the manifest itself is skipped.
                If entry.FullName = MANIFEST OrElse slash < 0 OrElse Not origins.ContainsKey(entry.FullName.Substring(0, slash)) Then Continue For
                Dim origin As String() = origins(entry.FullName.Substring(0, slash))
                Dim rest As String = entry.FullName.Substring(slash + 1).TrimEnd("/"c).Replace("/"c, Path.DirectorySeparatorChar)
                ' A file location goes back to its exact original path; a folder location joins
                ' its root with the rest of the entry, so "1/sub/x.txt" under C:\data gives
                ' C:\data\sub\x.txt.
                Dim target As String = If(origin(1) = "F", origin(2), Path.Combine(origin(2), rest))
                If entry.FullName.EndsWith("/") Then
                    Directory.CreateDirectory(target)
                Else
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    ' Missing parent folders are created, and existing files are overwritten.
                    entry.ExtractToFile(target, True)
                    count += 1
                End If
            Next
        End Using
        Return count
    End Function

    Private Shared Function RelativeName(ByVal root As String, ByVal fullName As String) As String
        ' Expects fullName to start with root followed by one separator; the rest gets zip-style
        ' forward slashes.
        Return fullName.Substring(root.Length + 1).Replace(Path.DirectorySeparatorChar, "/"c)
    End Function

#End Region

#Region " Events "

    Private Sub btnBackup_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The path arrays of all ticked items are flattened into one list.
        Dim paths As List(Of String) = Me.lvwLocations.CheckedItems.Cast(Of ListViewItem)().SelectMany(Function(i) DirectCast(i.Tag, String())).ToList()
        If paths.Count = 0 Then
            Me.app.Message("Tick the items to back up first.")
            Return
        End If
        ' The suggested file name carries the program's readable name and today's date as
        ' yyyy-MM-dd.
        Using dialog As New SaveFileDialog With {.Filter = "Backup archive (*.zip)|*.zip",
                                                 .FileName = String.Format("{0} Backup {1:yyyy-MM-dd}.zip", Me.app.Settings.Application.NameReadable, DateTime.Now)}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            Try
                Dim count As Integer = CreateBackup(dialog.FileName, paths)
                Me.app.Message(String.Format("{0:N0} file(s) have been backed up to:||{1}", count, dialog.FileName))
            Catch ex As Exception
                ' Any failure while writing the archive is reported in an error message instead of
                ' being thrown.
                Me.app.Message(String.Format("The backup failed: {0}", ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Restores an archive. The restored files must not be overwritten by this run's own saves, so
    ''' nothing more is saved and the program restarts when it closes.
    ''' </summary>
    Private Sub btnRestore_Click(ByVal sender As Object, ByVal e As EventArgs)
        Using dialog As New OpenFileDialog With {.Filter = "Backup archive (*.zip)|*.zip|All files (*.*)|*.*"}
            If dialog.ShowDialog(Me) <> DialogResult.OK Then Return
            If Me.app.Message("Restoring replaces the current files with those in the backup, and {app} restarts when it closes.||Continue?",
                              Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
            Try
                ' The flags below are set only when the restore returns without an exception.
                Dim count As Integer = RestoreBackup(dialog.FileName)
                ' No further saves happen in this run, and the system settings mark a restart as
                ' required.
                Me.app.NeverSaveAnything = True
                Me.app.Settings.System.RestartRequired = True
                ' The doubled braces leave a literal {app} after String.Format, the same
                ' placeholder the confirmation text passes to Message.
                Me.app.Message(String.Format("{0:N0} file(s) have been restored. {{app}} needs to restart to use them.", count))
                ' Setting DialogResult closes the modal dialog with OK.
                Me.DialogResult = DialogResult.OK
            Catch ex As Exception
                Me.app.Message(String.Format("The restore failed: {0}", ex.Message), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub

#End Region

End Class
End Namespace
