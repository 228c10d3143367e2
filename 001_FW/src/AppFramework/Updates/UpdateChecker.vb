#Region " Imports "

Imports FW.AppFramework.Settings
Imports Newtonsoft.Json.Linq
Imports System.Globalization
Imports System.Net.Http

#End Region

Namespace AppFramework.Updates
''' <summary>
''' Reads the newest version of the program from the update address, tells the user and fetches
''' the new file into the Updates folder.
''' </summary>
''' <remarks>
''' The version document is JSON: { "applicationid": { "version": "1.2.3.4", "file": "relative/or/absolute/url" }, ... }.
''' </remarks>
Public Class UpdateChecker

#Region " Constants "

    ''' <summary>
    ''' The default update address: the update server stand-in of stubs/UpdateServer on this machine.
    ''' </summary>
    Public Const DEFAULT_ADDRESS As String = "http://127.0.0.1:8765/updates.json"

    ''' <summary>
    ''' The keys under which the address and the time of the last check are kept in the system settings.
    ''' </summary>
    Private Const ADDRESS_KEY As String = "UpdateChecker.Address"
    Private Const LAST_CHECKED_KEY As String = "UpdateChecker.LastChecked"

#End Region

#Region " Types "

    ''' <summary>
    ''' Defines how and why a check is made.
    ''' </summary>
    <Flags>
    Public Enum CheckOptions
        None = 0
        ''' <summary>Checked by the startup tasks once CheckScheduleInDays have passed.</summary>
        CheckOnSchedule = 1
        ''' <summary>Started by the user: "up to date" and errors are reported too.</summary>
        UserInitiated = 2
        ''' <summary>Started from a menu item; reported like UserInitiated.</summary>
        MenuItem = 4
    End Enum

    ''' <summary>
    ''' The kind of file that an update downloads.
    ''' </summary>
    Public Enum DownloadFileType
        BinaryExecutable
    End Enum

    ''' <summary>
    ''' The outcome of a check.
    ''' </summary>
    Public Enum CheckVerdict
        Newer
        UpToDate
        NotListed
        Failed
    End Enum

    ''' <summary>
    ''' The result of reading the version document.
    ''' </summary>
    Public Class CheckResult
        Public Property Verdict As CheckVerdict
        Public Property LatestVersion As Version
        Public Property FileAddress As Uri
        Public Property ErrorText As String
    End Class

#End Region

#Region " Constructor "

    Private ReadOnly parent As App

    Public Sub New(ByVal parent As App)
        Me.parent = parent
    End Sub

#End Region

#Region " Properties "

    Public Property Options As CheckOptions
    Public Property ApplicationId As String
    Public Property DownloadedFileName As String
    Public Property DownloadedFileType As DownloadFileType = DownloadFileType.BinaryExecutable

    ''' <summary>
    ''' Days between scheduled checks; zero or less switches the scheduled check off.
    ''' </summary>
    Public Property CheckScheduleInDays As Integer = 7

    ''' <summary>
    ''' The address of the version document, kept in the system settings (default <see cref="DEFAULT_ADDRESS" />).
    ''' </summary>
    Public Property Address As String
        Get
            Dim sys As SystemSettings = Me.CurrentSystem
            Dim value As String = If(sys Is Nothing, Nothing, sys.Properties.Item(Of String)(ADDRESS_KEY))
            If String.IsNullOrWhiteSpace(value) Then
                value = DEFAULT_ADDRESS
                ' Stored so that the saved system settings show the address to edit.
                If sys IsNot Nothing Then sys.Properties.Add(ADDRESS_KEY, value)
            End If
            Return value
        End Get
        Set(value As String)
            Me.CurrentSystem.Properties.Add(ADDRESS_KEY, value)
        End Set
    End Property

    ''' <summary>
    ''' The version of the running program (the entry assembly's).
    ''' </summary>
    Friend Shared ReadOnly Property ProgramVersion As Version
        Get
            Dim entry As Reflection.Assembly = Reflection.Assembly.GetEntryAssembly()
            If entry IsNot Nothing Then Return entry.GetName().Version
            Dim parsed As Version = Nothing
            Return If(Version.TryParse(Application.ProductVersion, parsed), parsed, New Version(0, 0))
        End Get
    End Property

    Private ReadOnly Property CurrentSystem As SystemSettings
        Get
            If Me.parent Is Nothing OrElse Me.parent.Settings Is Nothing Then Return Nothing
            Return Me.parent.Settings.System
        End Get
    End Property

#End Region

#Region " Checking "

    ''' <summary>
    ''' Checks with the current <see cref="Options" />.
    ''' </summary>
    Public Function Check() As Task
        Return Me.Check(Me.Options)
    End Function

    ''' <summary>
    ''' Checks for a newer version and tells the user; on a newer one offers to fetch it.
    ''' </summary>
    Public Async Function Check(ByVal options As CheckOptions) As Task
        Dim result As CheckResult = Await Me.GetResultAsync()
        Dim verbose As Boolean = (options And (CheckOptions.UserInitiated Or CheckOptions.MenuItem)) <> CheckOptions.None
        Await Me.ReportAsync(result, verbose)
    End Function

    ''' <summary>
    ''' Checks if the schedule is due. Called by the startup tasks on a pool thread, so the check
    ''' is handed to the main form's thread when there is one.
    ''' </summary>
    Public Function CheckOnSchedule() As Task
        If Not Me.IsCheckDue() Then Return Task.FromResult(0)
        Dim owner As Form = Me.parent.MainForm
        If owner IsNot Nothing AndAlso owner.IsHandleCreated AndAlso Not owner.IsDisposed AndAlso owner.InvokeRequired Then
            Return DirectCast(owner.Invoke(New Func(Of Task)(Function() Me.Check(CheckOptions.CheckOnSchedule))), Task)
        End If
        Return Me.Check(CheckOptions.CheckOnSchedule)
    End Function

    ''' <summary>
    ''' Reads the version document for <see cref="ApplicationId" /> and compares it with the program's version.
    ''' </summary>
    Public Async Function GetResultAsync() As Task(Of CheckResult)
        Dim result As CheckResult = Await FetchResultAsync(Me.Address, Me.ApplicationId, ProgramVersion)
        Dim sys As SystemSettings = Me.CurrentSystem
        If result.Verdict <> CheckVerdict.Failed AndAlso sys IsNot Nothing Then
            sys.Properties.Add(LAST_CHECKED_KEY, DateTime.Now.ToString("o", CultureInfo.InvariantCulture))
        End If
        Return result
    End Function

    ''' <summary>
    ''' Fetches the version document at <paramref name="address" /> and gives the verdict for the application.
    ''' </summary>
    Public Shared Async Function FetchResultAsync(ByVal address As String,
                                                  ByVal applicationId As String,
                                                  ByVal current As Version) As Task(Of CheckResult)
        Dim result As New CheckResult
        Try
            Dim documentAddress As New Uri(address)
            Dim text As String
            Using client As New HttpClient()
                text = Await client.GetStringAsync(documentAddress).ConfigureAwait(False)
            End Using
            Dim entry As JObject = TryCast(JObject.Parse(text)(If(applicationId, "")), JObject)
            If entry Is Nothing Then
                result.Verdict = CheckVerdict.NotListed
            Else
                result.LatestVersion = Normalise(Version.Parse(CStr(entry("version"))))
                Dim file As String = CStr(entry("file"))
                If Not String.IsNullOrEmpty(file) Then result.FileAddress = New Uri(documentAddress, file)
                result.Verdict = If(result.LatestVersion > Normalise(current), CheckVerdict.Newer, CheckVerdict.UpToDate)
            End If
        Catch ex As Exception
            result.Verdict = CheckVerdict.Failed
            result.ErrorText = ex.Message
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Downloads <paramref name="fileAddress" /> into <paramref name="folder" /> as <paramref name="fileName" /> and returns the path.
    ''' </summary>
    Public Shared Async Function DownloadAsync(ByVal fileAddress As Uri,
                                               ByVal folder As String,
                                               ByVal fileName As String) As Task(Of String)
        If String.IsNullOrEmpty(fileName) Then fileName = Uri.UnescapeDataString(fileAddress.Segments.Last())
        System.IO.Directory.CreateDirectory(folder)
        Dim target As String = System.IO.Path.Combine(folder, fileName)
        Using client As New HttpClient()
            Using response As HttpResponseMessage = Await client.GetAsync(fileAddress).ConfigureAwait(False)
                response.EnsureSuccessStatusCode()
                Using output As System.IO.FileStream = System.IO.File.Create(target)
                    Await response.Content.CopyToAsync(output).ConfigureAwait(False)
                End Using
            End Using
        End Using
        Return target
    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Treats missing version parts as zero, so 1.2 equals 1.2.0.0.
    ''' </summary>
    Private Shared Function Normalise(ByVal value As Version) As Version
        Return New Version(value.Major, value.Minor, Math.Max(value.Build, 0), Math.Max(value.Revision, 0))
    End Function

    Private Function IsCheckDue() As Boolean
        If Me.CheckScheduleInDays <= 0 Then Return False
        Dim sys As SystemSettings = Me.CurrentSystem
        Dim stored As String = If(sys Is Nothing, Nothing, sys.Properties.Item(Of String)(LAST_CHECKED_KEY))
        Dim last As DateTime
        If Not DateTime.TryParse(stored, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind, last) Then Return True
        Return (DateTime.Now - last).TotalDays >= Me.CheckScheduleInDays
    End Function

    ''' <summary>
    ''' Tells the user the verdict; a scheduled check only speaks up about a newer version.
    ''' </summary>
    Private Async Function ReportAsync(ByVal result As CheckResult, ByVal verbose As Boolean) As Task
        Dim current As Version = ProgramVersion
        Me.parent.AddLogEntryIfEnabled(String.Format("Update check: {0} (latest {1}, running {2}) {3}", result.Verdict, result.LatestVersion, current, result.ErrorText),
                                       Logging.LogLevel.Information, "Updates")
        Select Case result.Verdict
            Case CheckVerdict.Newer
                If Me.parent.Message(String.Format("A newer version of {{app}} is available: {0} (you have {1}).||Download it now?", result.LatestVersion, current),
                                     Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
                If result.FileAddress Is Nothing Then
                    Me.parent.Message("The update server names no file for this version.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
                Dim saved As String = Nothing
                Dim failure As String = Nothing
                Try
                    saved = Await DownloadAsync(result.FileAddress, Me.parent.Locations.Path.Updates, Me.DownloadedFileName)
                Catch ex As Exception
                    failure = ex.Message
                End Try
                If failure Is Nothing Then
                    Me.parent.Message(String.Format("Version {0} has been downloaded to:||{1}", result.LatestVersion, saved))
                Else
                    Me.parent.Message(String.Format("The update could not be downloaded: {0}", failure), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Case CheckVerdict.UpToDate
                If verbose Then Me.parent.Message(String.Format("{{app}} is up to date (version {0}).", current))
            Case CheckVerdict.NotListed
                If verbose Then Me.parent.Message("The update server lists no version of {app}.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Case Else
                If verbose Then Me.parent.Message(String.Format("The check for updates failed: {0}", result.ErrorText), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select
    End Function

#End Region

End Class
End Namespace
