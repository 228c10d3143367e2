' Shows live WMI readings for one device, listing every instrument in the pool grouped by category
' and refreshing the ticked ones on a timer. Load builds the list and a Show menu from the pool
' and restores saved form metrics. It then starts a background WMI connection through the nested
' DeviceInstrumentation and enables the timer. Each tick syncs row checkboxes with the device's
' instrument Guid list, writes the values last read into the rows and queues a new background
' read. Readings are written to a concurrent dictionary on thread-pool threads and read on the UI
' thread, so a row shows values one tick old.
Imports WakeOnLanEX.Types
Imports WakeOnLanEX.Types.DeviceClasses.ExtendedInstrumentation
Imports FW
Imports FW.Forms

Imports System.Threading
Imports System.Management

Namespace Forms
    Friend Class Instrumentation
        Inherits FW.Forms.MetroForm

        Friend Const DEFAULT_SIZE_WIDTH As Int32 = 342
        Friend Const DEFAULT_SIZE_HEIGHT As Int32 = 347

        ''' <summary>
        ''' WithEvents binds countersMenuButton_Clicked as soon as Load assigns the button, and that
        ''' handler opens the counters dialog.
        ''' </summary>
        Private WithEvents countersMenuButton As FW.Forms.Controls.Metro.WindowButtons.TextButton
        Private userFired As Boolean
        ''' <summary>
        ''' Created in Load only after the list and menu are filled, so every timer tick finds an
        ''' instance to read from.
        ''' </summary>
        Private wmi As DeviceInstrumentation

#Region "Constructor"

        ''' <summary>
        ''' Sets the backing field directly, so the window title is applied only when Load assigns
        ''' Device again.
        ''' </summary>
        Public Sub New(ByVal device As Device)
            ' This call is required by the Windows Form Designer.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            _device = device
        End Sub

#End Region

#Region "Properties"

        Private _device As Device
        Friend Property Device() As Device
            Get
                Return _device
            End Get
            Set(ByVal value As Device)
                _device = value

                ' A null device gives the generic title "Instrumentation" instead of failing on
                ' General.Name.
                Dim formSet As Boolean = Not _device Is Nothing
                Me.Text = If(formSet, _device.General.Name, "Instrumentation")
            End Set
        End Property

#End Region

#Region "Form"

        Private Sub Instrumentation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
            MetroBackend.ActiveTheme.Apply(ctxStats)

            countersMenuButton = New FW.Forms.Controls.Metro.WindowButtons.TextButton("COUNTERS", "Add or remove instrumentation counters...")
            Me.WindowButtons.Buttons.Add(New FW.Forms.Controls.Metro.WindowButtons.SpacerButton)
            Me.WindowButtons.Buttons.Add(countersMenuButton)

            graDescription.BorderColor = MetroBackend.ActiveTheme.Colors.AccentLight
            graDescription.StartColor = MetroBackend.ActiveTheme.Colors.AccentLightest
            graDescription.EndColor = Color.White
            labDescription.ForeColor = MetroBackend.ActiveTheme.Colors.AccentDarkDark

            Me.AddFormDragger(SplitContainer)

            ' Rows must exist before the timer starts, because each tick walks lvwStats.Items and
            ' reads each row's Tag.
            PopulateItems()
            ' Assigning the property to itself runs the setter, so the title picks up the device
            ' name.
            Me.Device = _device
            Device.ExtendedInstrumentation.ApplyMetrics(Me)

            PopulateCounters()

            wmi = New DeviceInstrumentation(_device)
            ' Returns at once because the connection is made on a thread-pool thread; ticks before
            ' it succeeds read nothing.
            wmi.Initialize()
            tmrRefresh.Enabled = True

            userFired = True
        End Sub

#End Region

#Region "Form Key Events"

        Private Sub Instrumentation_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
            Select Case e.KeyCode
                Case Keys.Escape
                    Me.Close()
                Case Keys.F5, Keys.BrowserRefresh
                    UpdateItems()
            End Select
        End Sub

#End Region

#Region "Form Close Events"

        Private Sub Instrumentation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
            Me.RemoveFormDragger(SplitContainer)
            ' Metrics are written back only when the device's parent is writable, and the
            ' open-window entry keyed by this device is then dropped.
            If Not Device.Parent.IsReadOnly Then Device.ExtendedInstrumentation.UpdateMetrics(Me)
            If Common.Forms.Instrumentations.ContainsKey(_device) Then Common.Forms.Instrumentations.Remove(_device)
        End Sub

#End Region

#Region "Button Events"

        Private Sub countersMenuButton_Clicked(sender As Object, e As FW.Forms.Controls.Metro.WindowButtons.Button.ClickedEventArgs) Handles countersMenuButton.Clicked
            Using form As New InstrumentationCounters(_device)
                form.ShowDialog(Me)
            End Using
        End Sub

#End Region

#Region "ListView Events"

        Private Sub lvwStats_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lvwStats.SelectedIndexChanged
            ' With nothing selected, Nothing is passed on, which clears the description and its
            ' tooltip.
            ShowDescription(If(lvwStats.SelectedItems.Count > 0, DirectCast(lvwStats.SelectedItems(0).Tag, Instrument), Nothing))
        End Sub

#End Region

#Region "Context Menu Events"

        Private Sub ctxStats_Show_Instrument_Click(sender As System.Object, e As System.EventArgs)
            Dim item As ToolStripMenuItem = sender
            Dim selectedInstrument As Instrument = item.Tag

            ' These menu items toggle their own check here, and the Contains guards keep the Guid
            ' list free of duplicates. The change reaches the rows on the next timer tick, when
            ' RefreshInstrumentation syncs item.Checked.
            item.Checked = Not item.Checked
            If item.Checked Then
                If Not _device.ExtendedInstrumentation.InstrumentGuids.Contains(selectedInstrument.Guid) Then
                    _device.ExtendedInstrumentation.InstrumentGuids.Add(selectedInstrument.Guid)
                End If
            Else
                If _device.ExtendedInstrumentation.InstrumentGuids.Contains(selectedInstrument.Guid) Then
                    _device.ExtendedInstrumentation.InstrumentGuids.Remove(selectedInstrument.Guid)
                End If
            End If
        End Sub

#End Region

#Region "Timer Events"

        Private Sub tmrRefresh_Tick(sender As Object, e As System.EventArgs) Handles tmrRefresh.Tick
            RefreshInstrumentation()
        End Sub

#End Region

#Region "Methods"

        Private Sub PopulateItems()
            With lvwStats
                .BeginUpdate()
                .Items.Clear()
                ' Rows follow pool order, and GetOrCreateGroup makes one group per category; the
                ' groups are made collapsible after EndUpdate.
                For Each instrument As Instrument In Core.Instrumentation.Pool.List
                    AddItem(instrument)
                Next
                .EndUpdate()

                .SetGroupState(Win32.Constants.ListViewGroupState.Collapsible)
            End With
        End Sub

        Private Sub UpdateItems()
            With lvwStats
                .BeginUpdate()
                For Each item As ListViewItem In .Items
                    ' Only unchecked rows are reset, and checked rows keep their last reading, so
                    ' F5 starts no WMI read.
                    If Not item.Checked Then item.SubItems(1).Text = "-"
                Next
                .EndUpdate()
            End With
        End Sub

        Private Sub AddItem(ByVal instrument As Instrument)
            lvwStats.Items.Add(New ListViewItem({instrument.Name, "-"}) With {.Group = lvwStats.GetOrCreateGroup(instrument.Category), .Tag = instrument})
        End Sub

        Private Sub PopulateCounters()
            Dim categories As New Dictionary(Of String, ToolStripMenuItem)
            Dim categoryItem As ToolStripMenuItem

            ' For example, a pool ordered CPU, Memory, CPU gives two category submenus in
            ' first-seen order, and the CPU submenu holds two entries.
            For Each counter As Instrument In Core.Instrumentation.Pool.List
                If Not categories.ContainsKey(counter.Category) Then
                    categoryItem = New ToolStripMenuItem(counter.Category)
                    ctxStats_Show.DropDownItems.Add(categoryItem)
                    categories.Add(counter.Category, categoryItem)
                Else
                    categoryItem = categories(counter.Category)
                End If

                ' Each entry starts ticked when its Guid is already in the device's list, and it
                ' carries the instrument in Tag for the click handler.
                categoryItem.DropDownItems.Add(New ToolStripMenuItem(counter.Name, Nothing, AddressOf ctxStats_Show_Instrument_Click) With {.Checked = _device.ExtendedInstrumentation.InstrumentGuids.Contains(counter.Guid), .ToolTipText = counter.Description, .Tag = counter})
            Next
        End Sub

        Private Sub ShowDescription(ByVal selectedInstrument As Instrument)
            ' expand is always True, so the check below only ever uncollapses Panel2, and it
            ' writes only when the panel is collapsed.
            Dim expand As Boolean = True
            Dim description As String = ""

            If Not selectedInstrument Is Nothing Then
                description = selectedInstrument.Description
            Else
                description = ""
            End If

            labDescription.Text = description
            ToolTip.SetToolTip(labDescription, If(Not selectedInstrument Is Nothing, String.Format("{0}: {1}", selectedInstrument.Category, selectedInstrument.Name), ""))

            If SplitContainer.Panel2Collapsed <> Not expand Then SplitContainer.Panel2Collapsed = Not expand
        End Sub

        ''' <summary>
        ''' The instruments ticked in the Show menu take the values last read and are read again; the
        ''' others show "-".
        ''' </summary>
        Private Sub RefreshInstrumentation()
            Dim shown As New List(Of Instrument)
            Dim value As String = Nothing
            For Each item As ListViewItem In lvwStats.Items
                Dim instrument As Instrument = item.Tag
                ' The Guid list decides the checkbox, so any check state set on a row some other
                ' way is overwritten on each tick.
                item.Checked = _device.ExtendedInstrumentation.InstrumentGuids.Contains(instrument.Guid)
                If Not item.Checked Then Continue For
                shown.Add(instrument)
                ' A row with no reading yet keeps its current text.
                If wmi.Values.TryGetValue(instrument.Guid, value) Then item.SubItems(1).Text = value
            Next
            ' UpdateItems then sets every unticked row to "-"; the values from the read queued
            ' next appear only on the following tick.
            UpdateItems()
            wmi.Update(shown)
        End Sub

#End Region

#Region "Module"

        Friend Class DeviceInstrumentation
            Private connectionOptions As ConnectionOptions
            Private managementScope As ManagementScope
            Private ReadOnly device As Device
            ''' <summary> The last value read for each instrument, by Guid. </summary>
            Friend ReadOnly Values As New Concurrent.ConcurrentDictionary(Of String, String)

            Public Sub New(ByVal device As Device)
                Me.device = device
            End Sub

            Friend Sub Initialize()
                ' A null or disconnected scope starts a background connect, while a connected
                ' scope makes the call do nothing.
                If managementScope Is Nothing OrElse Not managementScope.IsConnected Then ThreadPool.QueueUserWorkItem(New System.Threading.WaitCallback(AddressOf doInitialize))
            End Sub

            ''' <summary> A host that refuses the connection leaves the scope unset, so nothing is read. </summary>
            Private Sub doInitialize(ByVal state As Object)
                connectionOptions = New ConnectionOptions() With {.EnablePrivileges = True}
                ' Credentials go only to remote hosts, as for the device's own readings.
                If (device.Network.IP.ToLower <> "localhost" AndAlso device.Network.IP.ToLower <> "127.0.0.1" AndAlso device.Network.Username IsNot Nothing AndAlso device.Network.Username.Length > 0) Then
                    connectionOptions.Authority = "ntlmdomain:DOMAIN"
                    connectionOptions.Username = device.Network.Username.ToUnsecureString()
                    connectionOptions.Password = device.Network.Password.ToUnsecureString()
                End If
                Try
                    Dim scope As New ManagementScope($"\\{device.Network.IP}\root\CIMV2", connectionOptions)
                    scope.Connect()
                    ' The field is assigned only after Connect succeeds, so Update never sees a
                    ' scope whose connection failed.
                    managementScope = scope
                Catch ex As Exception
                End Try
            End Sub

            Friend Sub Update(ByVal instruments As List(Of Instrument))
                ' The lambda captures the list passed in. RefreshInstrumentation builds a new list
                ' on each tick, so the worker does not share it with later ticks.
                If managementScope IsNot Nothing AndAlso managementScope.IsConnected Then ThreadPool.QueueUserWorkItem(Sub() doUpdate(instruments))
            End Sub

            ''' <summary> One query per WMI class; where it returns several instances, the last one's value is kept. </summary>
            Private Sub doUpdate(ByVal instruments As List(Of Instrument))
                ' For example, two instruments on the same class share one query; if the host
                ' returns two instances of that class, both stored values come from the second
                ' instance.
                For Each query In instruments.GroupBy(Function(i) i.ClassName)
                    ' A failure in one class's query ends only that group, and values already
                    ' written for it or for other groups stay as they are.
                    Try
                        For Each objItem As ManagementObject In New ManagementObjectSearcher(managementScope, New SelectQuery(query.Key)).Get()
                            For Each instrument As Instrument In query
                                Values(instrument.Guid) = CStr(objItem(instrument.PropertyName))
                            Next
                        Next
                    Catch ex As Exception
                    End Try
                Next
            End Sub

        End Class

#End Region

    End Class
End Namespace
