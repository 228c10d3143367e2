' Runs "arp -a" on a background thread and parses its text output into adapters, each holding the
' address rows listed under it. The user checks rows and adds them as devices to the active
' address book. Lines are recognised by keywords from Definitions, so Load must fill Definitions
' before BeginArp starts the worker. The worker stores its result in ArpEntries and reposts
' DisplayArpEntries to the UI thread, which fills the interface list. Selecting an interface fills
' the entry list through DisplayAdapter. A second thread resolves host names on demand and writes
' them back through Invoke, and context-menu items copy fields using templates from settings.
Imports System.Collections.Generic
Imports System.ComponentModel
Imports WakeOnLanEX.Common
Imports WakeOnLanEX.Common.Messages
Imports WakeOnLanEX.Core

Namespace Forms
    Friend Class AutoDiscovery

        ''' <summary>
        ''' Written by the ARP worker thread and read on the UI thread only after DisplayArpEntries
        ''' has been reposted there. It is Nothing when GetArpEntries gave up on a failure.
        ''' </summary>
        Private ArpEntries As List(Of Adapter)
        ''' <summary>
        ''' Checked rows of lvwEntries, kept free of duplicates by lvwEntries_ItemChecked. It is
        ''' created in Load before any check event can fire, and cmdAdd_Click turns it into devices.
        ''' </summary>
        Private SelectedEntries As List(Of AdapterEntry)
        Private CommonEntries As String() = {"224.*.*.*", "*.255.255.*", "*.*.255.255"}
        ''' <summary>
        ''' Keyword sets, one per output language. A line is classified when it contains the
        ''' matching word from any set.
        ''' </summary>
        Private Definitions As List(Of Types.AutoDiscovery)
        ''' <summary>
        ''' Mirrors the visibility of the please-wait banner and is set only by SetPleaseWaitBanner.
        ''' </summary>
        Private gettingArpEntries As Boolean
        ''' <summary>
        ''' Reset at the start of every GetArpEntries run and set on any failure path there.
        ''' </summary>
        Private getArpEntriesFailure As Boolean
        ''' <summary>
        ''' Set only when arp.exe outlived the wait interval. GetArpEntriesForDebugging uses it to
        ''' choose the reason line of its report.
        ''' </summary>
        Private getArpEntriesFailureDueToTimeout As Boolean
        ''' <summary>
        ''' Shown in graGetArpError by DisplayArpEntries when no adapters are available. Each
        ''' failure path overwrites it.
        ''' </summary>
        Private getArpEntriesFailureMessage As String = "- no failure -"
        Private threadArp As Threading.Thread
        Private threadResolveHostNames As Threading.Thread

        ''' <summary>
        ''' Lets DisplayArpEntries repost itself from the worker thread to the UI thread.
        ''' </summary>
        Private Delegate Sub DisplayArpEntriesDelegate()

        ''' <summary>
        ''' One interface block of the arp output. Address is the interface IP taken from the header
        ''' line, Id is the header's last token, and Entries holds the rows printed beneath it.
        ''' </summary>
        Friend Class Adapter
#Region " Properties "
            <Category(""), DefaultValue(""), Description(""), Browsable(True)> _
            Public Property Address() As String = ""
            <Category(""), DefaultValue(""), Description(""), Browsable(True)> _
            Public Property Id() As String = ""
            <Category(""), Description(""), Browsable(True)> _
            Public Property Entries() As List(Of AdapterEntry)
#End Region
#Region " Methods "
            ''' <summary>
            ''' Leaves Entries as Nothing; ToString copes with that and reports a count of 0.
            ''' </summary>
            Public Sub New()
            End Sub
            ''' <summary>
            ''' Used by the parser. It creates an empty Entries list so that the following rows can
            ''' be appended.
            ''' </summary>
            Public Sub New(ByVal address As String)
                _Address = address
                _Entries = New List(Of AdapterEntry)()
            End Sub

            Public Overrides Function ToString() As String
                Dim entryCount As Integer
                If _Entries IsNot Nothing Then
                    entryCount = _Entries.Count
                End If
                Return _Id & ": " & _Address & " [" & entryCount.ToString() & "]"
            End Function
#End Region
        End Class

        ''' <summary>
        ''' Unknown stays when a row contains neither the static nor the dynamic keyword of any
        ''' definition.
        ''' </summary>
        Friend Enum Type
            Unknown = 0
            Dynamic = 1
            [Static] = 2
        End Enum

        ''' <summary>
        ''' One address row of an adapter. HostName stays empty until ResolveHostNames fills it, and
        ''' cmdAdd_Click then uses it as the device name.
        ''' </summary>
        Friend Class AdapterEntry
#Region " Properties "
            <Category(""), Description(""), Browsable(True), DefaultValue("")> _
            Public Property HostName() As String = ""
            <Category(""), DefaultValue(""), Description(""), Browsable(True)> _
            Public Property InternetAddress() As String = ""
            <Category(""), DefaultValue(""), Description(""), Browsable(True)> _
            Public Property PhysicalAddress() As String = ""
            <Category(""), DefaultValue(GetType(AutoDiscovery.Type), "Unknown"), Description(""), Browsable(True)> _
            Public Property Type() As AutoDiscovery.Type = AutoDiscovery.Type.Unknown
#End Region
#Region " Methods "
            Public Overrides Function ToString() As String
                If Not _InternetAddress.IsEmpty(True) Then
                    Return String.Format("{0}: {1}", _Type.ToString, _InternetAddress)
                Else
                    Return "Blank entry"
                End If
            End Function
            Public Sub New()
            End Sub
#End Region
        End Class

        ''' <summary>
        ''' The order matters here. Definitions must exist before BeginArp, because the worker
        ''' thread parses with them at once, and SelectedEntries must exist before any row can be
        ''' checked.
        ''' </summary>
        Private Sub AutoDiscovery_Load(
       ByVal sender As Object, _
       ByVal e As System.EventArgs) _
    Handles Me.Load
            colInterfaces_Ip.ImageKey = "pci_card.png"
            graBottom.SetupDefaultButtons()
            cmdAdd.Font = New Font(cmdAdd.Font, FontStyle.Bold)
            FW.MetroBackend.ActiveTheme.Apply(ctxEntries)
            windowButtonHelp = New FW.Forms.Controls.Metro.WindowButtons.HelpButton(True)
            With windowButtonHelp
                .MarginTop = 1
                .ToolTip = "Display the online documentation for this window..."
            End With
            WindowButtonsCollection.Buttons.Add(windowButtonHelp)

            ' Exactly one of the two links is visible, chosen by the same feature flag.
            lnkNotInFreeEdition_ClickForUpgradeInfo.Visible = Not Common.Features.AutoDiscovery
            lnkGetHostNamesForIPs.Visible = Common.Features.AutoDiscovery

            SetAccents(True)
            ' When loading yields Nothing, six built-in keyword sets are used. They are kept only
            ' in memory.
            Definitions = Startup.App.Locations.File.Custom("App-AutoDiscovery").LoadAsJson(Of List(Of Types.AutoDiscovery))(FW.IO.File.Serializer.SerializerOptions.None)
            If Definitions Is Nothing Then
                Definitions = New List(Of Types.AutoDiscovery)()
                ' Matching is a case-insensitive substring test, so the English word "interface"
                ' also covers the French and Portuguese output.
                Definitions.Add(New Types.AutoDiscovery() With { _
                    .Language = "English" _
                , .[Interface] = "interface" _
                , .InternetAddress = "internet address" _
                , .Dynamic = "dynamic" _
                , .[Static] = "static" _
                })
                'GERMAN
                Definitions.Add(New Types.AutoDiscovery() With { _
                    .Language = "Deutsch (German)" _
                , .[Interface] = "schnittstelle" _
                , .InternetAddress = "internetadresse" _
                , .Dynamic = "dynamisch" _
                , .[Static] = "statisch" _
                })
                'FRENCH
                Definitions.Add(New Types.AutoDiscovery() With { _
                    .Language = "French" _
                , .[Interface] = "interface" _
                , .InternetAddress = "Adresse Internet" _
                , .Dynamic = "dynamique" _
                , .[Static] = "statique" _
                })
                'ITALIAN
                Definitions.Add(New Types.AutoDiscovery() With { _
                    .Language = "Italian" _
                , .[Interface] = "Interfaccia" _
                , .InternetAddress = "indirizzo internet" _
                , .Dynamic = "dinamico" _
                , .[Static] = "statico" _
                })
                'SPANISH
                Definitions.Add(New Types.AutoDiscovery() With { _
                    .Language = "Spanish" _
                , .[Interface] = "Interfaz" _
                , .InternetAddress = "Dirección de Internet" _
                , .Dynamic = "dinámico" _
                , .[Static] = "estático" _
                })
                'PORTUGUESE (Brazil)
                Definitions.Add(New Types.AutoDiscovery() With { _
                    .Language = "Portuguese (Brazil)" _
                , .[Interface] = "interface" _
                , .InternetAddress = "Endereço IP" _
                , .Dynamic = "dinâmico" _
                , .[Static] = "estático" _
                })
            End If
            ' Starts empty on each load; rows are added only by check events.
            SelectedEntries = New List(Of AdapterEntry)()
            ' Returns at once. The banner stays up until the worker's result has been displayed.
            BeginArp()
        End Sub
        ''' <summary>
        ''' The accent colour of the bottom bar follows window focus.
        ''' </summary>
        Private Sub AutoDiscovery_Activated( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles Me.Activated
            SetAccents(True)
        End Sub
        Private Sub AutoDiscovery_Deactivate( _
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles Me.Deactivate
            SetAccents(False)
        End Sub

        ''' <summary>
        ''' Stops the timer so that a pending tick does not touch picStatus after the form has
        ''' closed.
        ''' </summary>
        Private Sub AutoDiscovery_FormClosing(
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) _
    Handles Me.FormClosing
            tmrStatus.Stop()
        End Sub

#Region " Toolbar Buttons "
        Private WithEvents windowButtonHelp As FW.Forms.Controls.Metro.WindowButtons.HelpButton
        Private Sub windowButtonHelp_Clicked(
        ByVal sender As Object, _
        ByVal e As FW.Forms.Controls.Metro.WindowButtons.Button.ClickedEventArgs) _
    Handles windowButtonHelp.Clicked
            Common.Help.Show(Common.Help.OnlineDocumentation.FORMS.HELP_AUTO_DISCOVERY)
        End Sub
#End Region

        ''' <summary>
        ''' Tag holds the AdapterEntry set by DisplayAdapter. Each copy item is enabled only when
        ''' the field it copies has a value, while the copy-all item only needs a selected row.
        ''' </summary>
        Private Sub ctxEntries_Opening(
        ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) _
    Handles ctxEntries.Opening
            Dim entry As AdapterEntry = If(lvwEntries.SelectedItems.Count > 0, _
            lvwEntries.SelectedItems(0).Tag, _
            Nothing)
            ctxEntries_CopyToClipboard_IPAddress.Enabled = _
            (entry IsNot Nothing AndAlso _
            entry.InternetAddress.IsNotEmpty)
            ctxEntries_CopyToClipboard_MacID.Enabled = _
            (entry IsNot Nothing AndAlso _
            entry.PhysicalAddress.IsNotEmpty)
            ctxEntries_CopyToClipboard_All.Enabled = _
            (entry IsNot Nothing)
        End Sub
        ''' <summary>
        ''' The template comes from settings, with "%ip" as the default. An empty address shows the
        ''' failure icon instead of copying, and Item1 of the ToClipboard result chooses which icon
        ''' is shown.
        ''' </summary>
        Private Sub ctxEntries_CopyToClipboard_IPAddress_Click(
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles ctxEntries_CopyToClipboard_IPAddress.Click
            If lvwEntries.SelectedItems.Count = 0 Then Exit Sub
            Dim entry As AdapterEntry = lvwEntries.SelectedItems(0).Tag
            If entry.InternetAddress.IsEmpty(True) Then
                Status(False)
                Exit Sub
            End If

            Dim text As String = If(Common.Settings.Main.Advanced.AutoDiscovery_CopyToClipboard_All_IP.IsNotEmpty, _
            Common.Settings.Main.Advanced.AutoDiscovery_CopyToClipboard_All_IP, _
            "%ip")
            text = text.Replace("%ip", entry.InternetAddress)
            Status(text.ToClipboard(4).Item1)
        End Sub
        ''' <summary>
        ''' Dashes become colons, so "00-11-22-33-44-55" is copied as "00:11:22:33:44:55" wherever
        ''' "%mac" appears in the template.
        ''' </summary>
        Private Sub ctxEntries_CopyToClipboard_MacID_Click(
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles ctxEntries_CopyToClipboard_MacID.Click
            If lvwEntries.SelectedItems.Count = 0 Then Exit Sub
            Dim entry As AdapterEntry = lvwEntries.SelectedItems(0).Tag
            If entry.PhysicalAddress.IsEmpty(True) Then
                Status(False)
                Exit Sub
            End If

            Dim text As String = If(Common.Settings.Main.Advanced.AutoDiscovery_CopyToClipboard_All_MacID.IsNotEmpty, _
            Common.Settings.Main.Advanced.AutoDiscovery_CopyToClipboard_All_MacID, _
            "%mac")
            text = text.Replace("%mac", entry.PhysicalAddress.Replace("-", ":"))
            Status(text.ToClipboard(4).Item1)
        End Sub
        Private Sub ctxEntries_CopyToClipboard_All_Click(
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles ctxEntries_CopyToClipboard_All.Click
            If lvwEntries.SelectedItems.Count = 0 Then Exit Sub

            Dim format As String = If(Common.Settings.Main.Advanced.AutoDiscovery_CopyToClipboard_All_Format.IsNotEmpty, _
            Common.Settings.Main.Advanced.AutoDiscovery_CopyToClipboard_All_Format, _
            "%ip %mac")
            Dim entry As AdapterEntry = lvwEntries.SelectedItems(0).Tag
            Dim text As String = format.Replace("%ip", entry.InternetAddress).Replace("%mac", entry.PhysicalAddress.Replace("-", ":")).Replace("%type", entry.Type.ToString)
            Status(text.ToClipboard(4).Item1)
        End Sub
        ''' <summary>
        ''' A single tick hides the status icon that Status showed, then stops the timer until the
        ''' next Status call.
        ''' </summary>
        Private Sub tmrStatus_Tick(
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles tmrStatus.Tick
            tmrStatus.Stop()
            picStatus.Visible = False
        End Sub
        ''' <summary>
        ''' When nothing is selected, Nothing is passed, and DisplayAdapter then just clears the
        ''' entry list.
        ''' </summary>
        Private Sub lvwInterfaces_SelectedIndexChanged(
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles lvwInterfaces.SelectedIndexChanged
            Dim adapter As Adapter = If(lvwInterfaces.SelectedItems.Count > 0, _
            lvwInterfaces.SelectedItems(0).Tag, _
            Nothing)
            DisplayAdapter(adapter)
        End Sub
        ''' <summary>
        ''' The Add button stays enabled only while at least one row is checked.
        ''' </summary>
        Private Sub lvwEntries_ItemChecked(
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.ItemCheckedEventArgs) _
    Handles lvwEntries.ItemChecked
            Dim entry As AdapterEntry = e.Item.Tag
            If e.Item.Checked Then
                If Not SelectedEntries.Contains(entry) Then SelectedEntries.Add(entry)
            Else
                SelectedEntries.Remove(entry)
            End If
            cmdAdd.Enabled = (SelectedEntries.Count > 0)
        End Sub

        Private Sub lnkNotInFreeEdition_ClickForUpgradeInfo_LinkClicked(
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles lnkNotInFreeEdition_ClickForUpgradeInfo.LinkClicked
            Common.Help.Show(Common.Help.OnlineDocumentation.DOMAIN_PRODUCT_PURCHASE)
        End Sub
        ''' <summary>
        ''' Each click starts a new thread. It is a background thread, so it does not keep the
        ''' process alive. ResolveHostNames disables this link while it runs.
        ''' </summary>
        Private Sub lnkGetHostNamesForIPs_LinkClicked(
        ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles lnkGetHostNamesForIPs.LinkClicked
            threadResolveHostNames = New Threading.Thread(AddressOf ResolveHostNames)
            With threadResolveHostNames
                .Name = "Resolve Host Names"
                .Priority = Threading.ThreadPriority.BelowNormal
                .IsBackground = True
                .Start()
            End With
        End Sub
        Private Sub lnkCopyArpEntriesToClipboard_LinkClicked(
        ByVal sender As Object, _
        ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles lnkCopyArpEntriesToClipboard.LinkClicked
            GetArpEntriesForDebugging()
        End Sub
        ''' <summary>
        ''' Redraws the current adapter so that the common-entry filter takes effect at once.
        ''' </summary>
        Private Sub chkHideCommonEntries_CheckedChanged(
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles chkHideCommonEntries.CheckedChanged
            If lvwInterfaces.SelectedItems.Count > 0 Then
                DisplayAdapter(lvwInterfaces.SelectedItems(0).Tag)
            End If
        End Sub
        ''' <summary>
        ''' Each checked row becomes a device in the active address book, keeping the MAC in dash
        ''' form and using the resolved host name when there is one. The dialog closes with OK even
        ''' when nothing was checked.
        ''' </summary>
        Private Sub cmdAdd_Click(
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles cmdAdd.Click
            If Not Common.Features.AutoDiscovery Then
                Feat.NotAvailableInFreeEdition()
                Exit Sub
            End If
            If SelectedEntries.Count > 0 Then
                ' Pinging is paused while devices are added and the address book is redrawn, then
                ' resumed where the settings ping the address book.
                Network.Ping.StopTimer()
                For Each entry As AdapterEntry In SelectedEntries
                    Dim device As New Types.Device(AddressBooks.Active)
                    device.Network.IP = entry.InternetAddress
                    device.Network.MacID = entry.PhysicalAddress
                    If entry.HostName.IsNotEmpty Then
                        device.General.Name = entry.HostName
                    End If
                    Devices.Add(device)
                Next
                Devices.Display(Common.Forms.Main.lvwAddressBook, Nothing)
                If Common.Settings.Main.Network.PingAddressBookEntries Then Network.Ping.StartTimer()
            End If
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End Sub
        Private Sub cmdCancel_Click(
        ByVal sender As Object, _
        ByVal e As System.EventArgs) _
    Handles cmdCancel.Click
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End Sub

#Region " Get ARP entries "
        ''' <summary>
        ''' The banner goes up before the thread starts; DisplayArpEntries takes it down on both the
        ''' success and the failure path.
        ''' </summary>
        Private Sub BeginArp()
            SetPleaseWaitBanner(True)
            threadArp = New Threading.Thread(AddressOf doGetArpEntries)
            With threadArp
                .Name = "Get Arp Entries"
                .IsBackground = True
                .Start()
            End With
        End Sub
        ''' <summary>
        ''' Runs on the worker thread. ArpEntries must be assigned before DisplayArpEntries is
        ''' queued, because the UI-side pass reads it.
        ''' </summary>
        Private Sub doGetArpEntries()
            ArpEntries = GetArpEntries()
            DisplayArpEntries()
        End Sub
        ''' <summary>
        ''' Returns Nothing when arp.exe cannot start, times out, or prints a row before any
        ''' interface header. It returns an empty list when the output has fewer than two lines.
        ''' Lines are classified in order: interface header, column header (skipped), otherwise an
        ''' address row.
        ''' </summary>
        Private Function GetArpEntries() As List(Of Adapter)
            Dim startInfo As New ProcessStartInfo("arp.exe", "-a")
            startInfo.UseShellExecute = False
            startInfo.WindowStyle = ProcessWindowStyle.Hidden
            startInfo.CreateNoWindow = True
            getArpEntriesFailure = False
            getArpEntriesFailureDueToTimeout = False
            Dim process As Process
            Dim processExited As Boolean
            Dim outputTask As Threading.Tasks.Task(Of String)
            Try
                startInfo.RedirectStandardOutput = True
                process = Diagnostics.Process.Start(startInfo)
                ' The output is read while waiting, so arp.exe never blocks on a full pipe.
                outputTask = process.StandardOutput.ReadToEndAsync()
                ' The wait interval in milliseconds comes from settings; WaitForExit returns False
                ' when it runs out.
                processExited = process.WaitForExit(Common.Settings.Main.Advanced.ArpWaitInterval)
            Catch ex As Exception
                getArpEntriesFailure = True
                getArpEntriesFailureMessage = String.Format("Error was: {0}", ex.Message)
                Return Nothing
            End Try
            ' A process that has not exited is killed and disposed. Errors from Kill are ignored,
            ' for instance when it exited in the meantime.
            If Not processExited Then
                Try
                    process.Kill()
                Catch ex As Exception
                    ' no action
                End Try
                process.Dispose()
                getArpEntriesFailure = True
                getArpEntriesFailureDueToTimeout = True
                getArpEntriesFailureMessage = "Error was: Arp.exe timed out. Maybe increase interval in Settings>Advanced?"
                Return Nothing
            End If
            ' CRLF pairs are first reduced to CR, so a single split on CR yields one element per
            ' line.
            Dim lines As String() = outputTask.Result.Replace(vbNewLine, vbCr).Split(vbCr)
            process.Dispose()
            Dim output As New List(Of Adapter)()
            Dim currentAdapter As Adapter = Nothing
            If lines.Length > 1 Then
                For Each line In lines
                    ' Lines of four characters or fewer, blank lines included, are skipped.
                    If line.Length > 4 Then
                        If IsInterface(line) Then
                            Dim startIndex As Integer = line.IndexOf(" "c) + 1
                            Dim length As Integer = line.IndexOf("-"c) - 1 - startIndex
                            ' Trimmed, as some languages write "Interface : 10.0.0.2".
                            currentAdapter = New Adapter(line.Substring(startIndex, length).Trim(":"c, " "c))
                            With currentAdapter
                                .Id = line.Substring(line.LastIndexOf(" "c) + 1)
                            End With
                            output.Add(currentAdapter)
                        ElseIf IsInternetAddress(line) Then
                            ' do nothing
                        Else
                            ' A row seen before any header cannot be attached to an adapter, so
                            ' the whole parse is abandoned.
                            If currentAdapter IsNot Nothing Then
                                Dim text As String = line.Trim()
                                Dim entry As New AdapterEntry()
                                Dim startIndex As Integer
                                startIndex = text.LastIndexOf(" "c) + 1
                                If IsStatic(text) Then entry.Type = Type.[Static]
                                If IsDynamic(text) Then entry.Type = Type.Dynamic
                                text = text.Substring(0, startIndex).Trim()
                                startIndex = text.LastIndexOf(" "c) + 1
                                entry.PhysicalAddress = text.Substring(startIndex)
                                text = text.Substring(0, startIndex).Trim()
                                entry.InternetAddress = text
                                currentAdapter.Entries.Add(entry)
                            Else
                                getArpEntriesFailure = True
                                getArpEntriesFailureMessage = String.Format("Unknown type of line: {0}", line.Trim())
                                Return Nothing
                            End If
                        End If
                    End If
                Next line
            Else
                ' Shown from the worker thread. The empty list is returned afterwards, so the
                ' interface list ends up empty.
                Startup.App.Message("ERROR: Arp.exe didn't return enough lines!", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand, "\t\", "|")
            End If
            Return output
        End Function
        ''' <summary>
        ''' Runs arp -a again and builds a text report with a title, the reason, the standard output
        ''' and any standard error. It copies the report to the clipboard and then offers to open
        ''' the support page. Failures to start or wait are swallowed, and the report records the
        ''' resulting exception text instead.
        ''' </summary>
        Friend Sub GetArpEntriesForDebugging()
            Dim startInfo As New ProcessStartInfo("arp.exe", "-a")
            startInfo.UseShellExecute = False
            startInfo.WindowStyle = ProcessWindowStyle.Hidden
            startInfo.CreateNoWindow = True
            Dim process As Process = Nothing
            Dim outputTask As Threading.Tasks.Task(Of String) = Nothing
            Try
                startInfo.RedirectStandardOutput = True
                startInfo.RedirectStandardError = True
                process = Diagnostics.Process.Start(startInfo)
                ' The output is read while waiting, so arp.exe never blocks on a full pipe.
                outputTask = process.StandardOutput.ReadToEndAsync()
                If Not process.WaitForExit(Common.Settings.Main.Advanced.ArpWaitInterval) Then
                    process.Kill()
                End If
            Catch ex As Exception
                ' no action
            End Try

            ' The title ends with a line break, so subtracting 2 makes the underline as long as
            ' the visible text. For example, "APP v1.0" plus CRLF is 10 characters, giving 8 "=".
            Dim header As String = String.Format("{0} v{1}", _
                                                 Startup.App.Settings.Application.Name.ToUpper, _
                                                 Application.ProductVersion) & vbNewLine
            header &= "=".Repeat(header.Length - 2)

            Dim text As String = String.Format("{0}{1}", header, vbNewLine)
            ' The reason is a timeout only if the last GetArpEntries run set the timeout flag;
            ' every other case is reported as "Unsupported Language".
            text &= String.Format("  Debug Reason: {0}{1}{2}", _
                                  If(getArpEntriesFailureDueToTimeout, _
                                  String.Format("Wait Timeout ({0} ms)", Common.Settings.Main.Advanced.ArpWaitInterval.ToString("N0")), _
                                  "Unsupported Language"), _
                                  vbNewLine, _
                                  vbNewLine)
            text &= String.Format("STANDARD OUTPUT{0}===============", vbNewLine)
            Try
                ' If Process.Start failed, outputTask is Nothing and this read throws. The exception
                ' text is then copied in place of the output.
                text &= String.Format("{0}", outputTask.Result)
            Catch ex As Exception
                text &= String.Format("Getting during GetArpEntriesForDebugging (Standard Output):{0}    {1}", vbNewLine, ex.Message)
            End Try
            Try
                ' If the process never started, this access throws, and the message is recorded in
                ' the report.
                Dim errors As String = process.StandardError.ReadToEnd
                If errors.IsNotEmpty Then
                    text &= String.Format("{0}{1}STANDARD ERROR{2}=============={3}", vbNewLine, vbNewLine, vbNewLine, vbNewLine)
                    text &= String.Format("{0}", errors)
                End If
            Catch ex As Exception
                text &= String.Format("Getting during GetArpEntriesForDebugging (Standard Error):{0}    {1}", vbNewLine, ex.Message)
            End Try
            If process IsNot Nothing Then process.Dispose()

            ' A failure to reach the clipboard is reported through Clipboard.AccessError, and the
            ' support prompt is then skipped.
            Try
                text.ToClipboard(TextDataFormat.Text, 4)
                If Common.Messages.AutoDiscovery.ArpDebugEntries() = DialogResult.Yes Then
                    Diagnostics.Process.Start(Startup.App.Locations.Web.Custom("WoLEX-Support").ToString())
                End If
            Catch ex As Exception
                Common.Messages.Clipboard.AccessError(ex)
            End Try
        End Sub

        ''' <summary>
        ''' It is first called on the worker thread, where it reposts itself through BeginInvoke and
        ''' returns. The second pass runs on the UI thread. When no adapters are available, it shows
        ''' the error panel with the last failure message and hides the filter checkbox.
        ''' </summary>
        Private Sub DisplayArpEntries()
            If Me.InvokeRequired Then
                Dim myDelegate As New DisplayArpEntriesDelegate(AddressOf DisplayArpEntries)
                Me.BeginInvoke(myDelegate)
                Exit Sub
            End If

            If Not ArpEntries.IsEmpty Then
                ' Selects the first adapter that has a non-common entry, or the last adapter if
                ' none has. For example, with adapter 0 showing only multicast rows and adapter 1
                ' one real row, index 1 is selected.
                Dim adapterWithEntries As Integer = DisplayInterfaces()
                If adapterWithEntries <> -1 Then
                    ' -1 means that there is no adapter with entries in the list
                    lvwInterfaces.SelectItemByIndex(adapterWithEntries)
                Else
                    lvwInterfaces.SelectLastItem()
                End If
            Else
                labGetArpLastError.Text = getArpEntriesFailureMessage
                graGetArpError.Visible = True
                graGetArpError.BringToFront()
                chkHideCommonEntries.Visible = False
            End If

            SetPleaseWaitBanner(False)
        End Sub
        ''' <summary>
        ''' Rebuilds the interface list and returns the index of the first adapter with at least one
        ''' non-common entry, or -1 when there is none. The function name serves as the result
        ''' variable.
        ''' </summary>
        Friend Function DisplayInterfaces() As Integer
            DisplayInterfaces = -1
            lvwInterfaces.BeginUpdate()
            lvwInterfaces.Items.Clear()
            Dim x As Integer
            For Each adapter As Adapter In ArpEntries
                Dim li As New ListViewItem(adapter.Address)
                li.ImageKey = "plug_lan.png"
                li.Tag = adapter
                If DisplayInterfaces = -1 AndAlso _
                GetAdapterNonCommonEntryCount(adapter) > 0 Then
                    DisplayInterfaces = x
                End If
                lvwInterfaces.Items.Add(li)
                x = x + 1
            Next adapter
            lvwInterfaces.EndUpdate()
        End Function

        ''' <summary>
        ''' The host-name column starts as "-". ResolveHostNames later fills it by row index. The
        ''' host-name link is enabled only when at least one row is listed.
        ''' </summary>
        Friend Sub DisplayAdapter(ByVal adapter As Adapter)
            lvwEntries.BeginUpdate()
            lvwEntries.Items.Clear()
            If adapter IsNot Nothing Then
                For Each entry As AdapterEntry In adapter.Entries
                    ' With the checkbox on, rows for which IsCommonEntry is true are left out.
                    If Not chkHideCommonEntries.Checked OrElse Not IsCommonEntry(entry) Then
                        Dim li As New ListViewItem()
                        With li
                            .Text = entry.InternetAddress
                            .Tag = entry
                            .SubItems.Add("-")
                            .SubItems.Add(entry.PhysicalAddress)
                            .SubItems.Add(entry.Type.ToString)
                        End With
                        lvwEntries.Items.Add(li)
                    End If
                Next
            End If
            lvwEntries.EndUpdate()
            lnkGetHostNamesForIPs.Enabled = (lvwEntries.Items.Count > 0)
        End Sub
        ''' <summary>
        ''' An entry is common when its IP matches any pattern in CommonEntries, or its MAC is the
        ''' all-ff or all-zero address. The MAC comparisons are exact and use the lower-case dash
        ''' form that the parser stores.
        ''' </summary>
        Private Function IsCommonEntry(ByVal adapterEntry As AdapterEntry) As Boolean
            For Each commonEntry As String In CommonEntries
                With adapterEntry
                    If .InternetAddress Like commonEntry Then
                        Return True
                    ElseIf .PhysicalAddress = "ff-ff-ff-ff-ff-ff" Then
                        Return True
                    ElseIf .PhysicalAddress = "00-00-00-00-00-00" Then
                        Return True
                    End If
                End With
            Next
            Return False
        End Function
        ''' <summary>
        ''' The function name starts at 0 and serves as the counter; DisplayInterfaces uses the
        ''' count to pick an adapter.
        ''' </summary>
        Private Function GetAdapterNonCommonEntryCount(ByVal adapter As Adapter) As Integer
            For Each entry As AdapterEntry In adapter.Entries
                If Not IsCommonEntry(entry) Then
                    GetAdapterNonCommonEntryCount += 1
                End If
            Next
        End Function
        Private Function IsInterface(ByVal line As String) As Boolean
            line = line.ToLower
            For Each definition As Types.AutoDiscovery In Definitions
                If line.Contains(definition.[Interface].ToLower) Then
                    Return True
                End If
            Next
            Return False
        End Function
        ''' <summary>
        ''' Matches the column-header line, which the parser skips. Because it is tested after
        ''' IsInterface, an interface header that also held this word would still be read as a
        ''' header.
        ''' </summary>
        Private Function IsInternetAddress(ByVal line As String) As Boolean
            line = line.ToLower
            For Each definition As Types.AutoDiscovery In Definitions
                If line.Contains(definition.InternetAddress.ToLower) Then
                    Return True
                End If
            Next
            Return False
        End Function
        ''' <summary>
        ''' Used on trimmed address rows. A match sets the type to Dynamic, overriding a Static
        ''' match on the same row.
        ''' </summary>
        Private Function IsDynamic(ByVal line As String) As Boolean
            line = line.ToLower
            For Each definition As Types.AutoDiscovery In Definitions
                If line.Contains(definition.Dynamic.ToLower) Then
                    Return True
                End If
            Next
            Return False
        End Function
        ''' <summary>
        ''' Same lowercase substring test as the other predicates, using each definition's Static
        ''' word.
        ''' </summary>
        Private Function IsStatic(ByVal line As String) As Boolean
            line = line.ToLower
            For Each definition As Types.AutoDiscovery In Definitions
                If line.Contains(definition.[Static].ToLower) Then
                    Return True
                End If
            Next
            Return False
        End Function
#End Region

        ''' <summary>
        ''' The entries are snapshotted on the UI thread. Each name is then resolved on this thread
        ''' and written into the entry, so cmdAdd_Click can later use it as the device name. Results
        ''' that are empty, "-" or start with "Error" are not stored in the entry, but they are
        ''' still shown in the cell. IsDisposed checks stop the loop after close, and an Invoke on a
        ''' closed form ends it through the catch.
        ''' </summary>
        Private Sub ResolveHostNames()
            ' The link starts a thread that runs this loop. The lookups run on that thread, while
            ' list items and controls are touched on the UI thread through Invoke.
            Dim entries As New List(Of AdapterEntry)()
            Try
                Me.Invoke(New MethodInvoker(Sub()
                                                Cursor = Cursors.WaitCursor
                                                lnkGetHostNamesForIPs.Enabled = False
                                                For Each item As ListViewItem In lvwEntries.Items
                                                    entries.Add(item.Tag)
                                                Next
                                            End Sub))
                For idx As Integer = 0 To entries.Count - 1
                    If Me.IsDisposed Then Exit Sub
                    Dim entry As AdapterEntry = entries(idx)
                    Dim hostName As String = HostNames.ResolveFromIP(entry.InternetAddress)
                    If Me.IsDisposed Then Exit Sub
                    If hostName.IsNotEmpty AndAlso Not (hostName = "-" OrElse hostName.StartsWith("Error")) Then
                        entry.HostName = hostName
                    End If
                    ' A per-iteration copy for the closure. The row is updated only if it still
                    ' holds this same entry, because the list may have been redrawn for another
                    ' adapter or filter meanwhile.
                    Dim index As Integer = idx
                    Me.Invoke(New MethodInvoker(Sub()
                                                    If index < lvwEntries.Items.Count AndAlso lvwEntries.Items(index).Tag Is entry Then
                                                        lvwEntries.Items(index).SubItems(1).Text = hostName
                                                    End If
                                                End Sub))
                Next
                ' Runs only when the loop completes, restoring the cursor and the link that the
                ' first Invoke changed.
                Me.Invoke(New MethodInvoker(Sub()
                                                Cursor = Cursors.Default
                                                lnkGetHostNamesForIPs.Enabled = True
                                            End Sub))
            Catch ex As InvalidOperationException
                ' The form was closed while the lookups ran.
            End Try
        End Sub

        ''' <summary>
        ''' Acts only on a real change. Grid lines are hidden while the banner covers the list and
        ''' shown again once it is hidden.
        ''' </summary>
        Private Sub SetPleaseWaitBanner(ByVal visible As Boolean)
            If graPleaseWait.Visible <> visible Then
                graPleaseWait.Visible = visible
                lvwEntries.GridLines = Not visible
                gettingArpEntries = visible
            End If
        End Sub
        ''' <summary>
        ''' Shows the check icon for success or the delete icon for failure; tmrStatus hides it
        ''' after one tick.
        ''' </summary>
        Private Sub Status(Optional ByVal successful As Boolean = True)
            picStatus.Image = If(successful, My.Resources.Resources.check, My.Resources.Resources.delete)
            picStatus.Visible = True
            tmrStatus.Start()
        End Sub
        ''' <summary>
        ''' Only the Metro toolbar style tints the bottom bar; other styles keep its colour.
        ''' </summary>
        Private Sub SetAccents(ByVal active As Boolean)
            If Common.Settings.Main.Gui.ToolbarStyle = Enumerations.ToolbarStyle.Metro Then
                graBottom.BackColor = If(active, FW.MetroBackend.ActiveTheme.Colors.AccentLight, FW.MetroBackend.ActiveTheme.Colors.ControlLightLight)
            End If
        End Sub

    End Class
End Namespace
