' Shows the performance counters of a device's machine, read from the device's IP or from the
' local machine, in a grouped list view. Loading the form, or pressing the REFRESH window button,
' starts a BackgroundWorker that fills the performanceCounters list with one PerfCounterCategory
' per category. When the worker completes, the list view is rebuilt from that list, and from then
' on selection changes are honoured. Selecting a counter shows its instances and help text.
' Double-clicking a counter copies it into the selected list.
#Region " Option Statements "

Option Strict On
Option Explicit On
Option Infer Off

#End Region

#Region " Imports "

Imports FW.ExtensionMethods
Imports FW.Forms
Imports FW.Forms.Controls.Metro.WindowButtons
Imports FW.MetroBackend
Imports PerformanceCounterCategory = System.Diagnostics.PerformanceCounterCategory
Imports PerformanceCounter = System.Diagnostics.PerformanceCounter
Imports System.ComponentModel
Imports WakeOnLanEX.Types
Imports WakeOnLanEX.Types.Instrumentation

#End Region

Namespace Forms

Public Class InstrumentationCounters : Inherits MetroForm

#Region " Private Members "

    Private WithEvents refreshWindowButton As TextButton
    ''' <summary>
    ''' Filled by the worker thread in doEnumeratePerformanceCounterCategories and read on the UI
    ''' thread by PopulateCategories, only after the worker has completed.
    ''' </summary>
    Private performanceCounters As New List(Of PerfCounterCategory)
    ''' <summary>
    ''' Stays False until the first enumeration completes, so selection events raised while the
    ''' categories list is first built do not set SelectedCounter.
    ''' </summary>
    Private userFired As Boolean
    ''' <summary>
    ''' A new worker is assigned on each enumeration; because the field is WithEvents, the DoWork
    ''' and RunWorkerCompleted handlers attach to whichever instance it currently holds.
    ''' </summary>
    Private WithEvents bkgWorker As BackgroundWorker
    Private _device As Device

#End Region

#Region " Constructors "

    Public Sub New(ByVal device As Device)
        Call Me.InitializeComponent
        Me._device = device
    End Sub

#End Region

#Region " Internal Properties "

    Friend Property Device() As Device
        Get
            Return Me._device
        End Get
        Set(ByVal value As Device)
            Me._device = value
        End Set
    End Property

    Private _selectedCounter As PerformanceCategoryAndCounter
    <ComponentModel.Category("")> <Description("")> <Browsable(True)> _
    Friend Property SelectedCounter() As PerformanceCategoryAndCounter
        Get
            Return Me._selectedCounter
        End Get
        Set(value As PerformanceCategoryAndCounter)
            Me._selectedCounter = value

            ' Update instances listview...
            With Me.lvwInstances
                .BeginUpdate
                .Items.Clear

                If Me._selectedCounter IsNot Nothing Then
                    ' Add all instances from this counter...
                    For Each instance As String In Me._selectedCounter.PerfCounter.Instances
                        .Items.Add(instance)
                    Next
                End If

                .EndUpdate
            End With

            ' Update description label...
            Me.labDescription.Text = If(Me._selectedCounter IsNot Nothing, Me._selectedCounter.Counter.CounterHelp, "")
        End Set
    End Property

#End Region

#Region " Event Handlers "

    Private Sub InstrumentationCounters_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call Startup.App.Forms.Register(Me, FW.AppFramework.AppForms.RegisterFormOptions.Default)

        ' Initialize window buttons...
        Me.refreshWindowButton = New FW.Forms.Controls.Metro.WindowButtons.TextButton("REFRESH", "Refresh the category counters list...")
        ' The spacer is added before the refresh button so it sits between the existing window
        ' buttons and REFRESH.
        Me.WindowButtons.Buttons.Add(New SpacerButton)
        Me.WindowButtons.Buttons.Add(Me.refreshWindowButton)

        ' Set colors...
        Me.SetAccents(isActive:=True)

        ' Copy device...
        Me.Device = Me._device

        ' Enumerate counters...
        Me.EnumeratePerformanceCounterCategories()
    End Sub

    Private Sub InstrumentationCounters_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Call Me.SetAccents(isActive:=True)
    End Sub

    Private Sub InstrumentationCounters_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Deactivate
        Call Me.SetAccents(isActive:=False)
    End Sub

    Private Sub InstrumentationCounters_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub refreshWindowButton_Clicked(ByVal sender As Object, ByVal e As FW.Forms.Controls.Metro.WindowButtons.Button.ClickedEventArgs) Handles refreshWindowButton.Clicked
        Call Me.EnumeratePerformanceCounterCategories()
    End Sub

    Private Sub lvwCategories_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvwCategories.SelectedIndexChanged
        If Not Me.userFired Then Exit Sub
        ' Each item's Tag is the PerformanceCategoryAndCounter that PopulateCategories stored;
        ' with no selection the property gets Nothing and the instances and description are
        ' cleared.
        Me.SelectedCounter = If(Me.lvwCategories.SelectedItems.Count > 0, DirectCast(Me.lvwCategories.SelectedItems(0).Tag, PerformanceCategoryAndCounter), Nothing)
    End Sub

    Private Sub lvwCategories_DoubleClick(sender As Object, e As EventArgs) Handles lvwCategories.DoubleClick
        If Me.lvwCategories.SelectedItems.Count = 0 Then Exit Sub

        ' Add current item to the selected listview...
        Dim catAndCounter As PerformanceCategoryAndCounter = DirectCast(Me.lvwCategories.SelectedItems(0).Tag, PerformanceCategoryAndCounter)
        ' The text joins category and counter name, for example category "Processor" and counter
        ' "% Processor Time" give "Processor: % Processor Time"; double-clicking the same item
        ' again adds a second entry.
        Dim item As New ListViewItem(String.Format("{0}: {1}", catAndCounter.PerfCounter.Parent.Category, catAndCounter.Counter.CounterName)) With {.Tag = catAndCounter}
        Me.lvwSelected.Items.Add(item)
    End Sub

    Private Sub bkgWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles bkgWorker.DoWork
        ' Runs on the worker thread and touches only performanceCounters and the device, not any
        ' control.
        Call Me.doEnumeratePerformanceCounterCategories()
    End Sub

    Private Sub bkgWorker_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bkgWorker.ProgressChanged
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns or throws, so the list view can be filled here.
    ''' </summary>
    Private Sub bkgWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bkgWorker.RunWorkerCompleted
        ' A failed enumeration is reported; the categories read before the failure are still listed.
        If e.Error IsNot Nothing Then Call Startup.App.Message(e.Error.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error, "\t\", "|")

        ' Add items to listview...
        Call Me.PopulateCategories()

        Me.userFired = True
    End Sub

    Private Sub labDescription_Click(sender As Object, e As EventArgs) Handles labDescription.Click
        ' Clicking the label with nothing selected does nothing.
        If Me._selectedCounter Is Nothing Then Exit Sub

        ' Show current description in a dialog apart...
        Call Startup.App.Message(Me._selectedCounter.Counter.CounterHelp, String.Format("{0}: {1}", Me._selectedCounter.PerfCounter.Parent.Category, Me._selectedCounter.Counter.CounterName), MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
    End Sub

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Walks category, then counter set, then counter, and adds one item per PerformanceCounter
    ''' into a group named after its category, so a category with 2 instances and 3 counters per
    ''' instance yields 6 items under one group.
    ''' </summary>
    Private Sub PopulateCategories()
        With Me.lvwCategories
            .BeginUpdate
            .Items.Clear

            If Me.performanceCounters IsNot Nothing Then

                ' Loop through all available counters...
                For Each category As PerfCounterCategory In Me.performanceCounters
                    For Each counterSet As PerfCounter In category.Counters
                        For Each counter As PerformanceCounter In counterSet.Counters
                            Dim item As New ListViewItem(counter.CounterName) With {.Group = Me.lvwCategories.GetOrCreateGroup(category.Category), .Tag = New PerformanceCategoryAndCounter(counterSet, counter)}
                            .Items.Add(item)
                        Next
                    Next
                Next

            End If

            .EndUpdate
            ' The group state is applied after EndUpdate, once every group exists, so all groups
            ' start collapsed and can be expanded.
            .SetGroupState(FW.Win32.Constants.ListViewGroupState.COLLAPSED Or FW.Win32.Constants.ListViewGroupState.COLLAPSIBLE)
        End With
    End Sub

    ''' <summary>
    ''' Active windows get the accent colours; inactive ones get the grey text and control colours,
    ''' and the gradient always ends in white.
    ''' </summary>
    Private Sub SetAccents(ByVal isActive As Boolean)
        Me.graDescription.BorderColor = If(isActive, ActiveTheme.Colors.AccentLight, ActiveTheme.Colors.AccentGreyText)
        Me.graDescription.StartColor = If(isActive, ActiveTheme.Colors.AccentLightest, ActiveTheme.Colors.ControlLightLight)
        Me.graDescription.EndColor = Color.White
        Me.labDescription.ForeColor = If(isActive, ActiveTheme.Colors.AccentDarkDark, ActiveTheme.Colors.AccentGreyText)
    End Sub

    Private Sub EnumeratePerformanceCounterCategories()
        ' A refresh while the worker still fills the list is ignored, so two workers never share it.
        If Me.bkgWorker IsNot Nothing AndAlso Me.bkgWorker.IsBusy Then Exit Sub

        ' First of all... enumerate all network system categories...
        Me.performanceCounters.Clear()

        ' Enumerate all performance counters for a specific IP address in background...
        Me.bkgWorker = New BackgroundWorker() With {.WorkerReportsProgress = False,
                                                    .WorkerSupportsCancellation = False}

        ' Returns at once; the filled list reaches the UI only through
        ' bkgWorker_RunWorkerCompleted.
        Me.bkgWorker.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Each category becomes one PerfCounterCategory holding a single PerfCounter that carries
    ''' every counter read for it; an exception thrown here ends the loop and is surfaced as e.Error
    ''' in RunWorkerCompleted.
    ''' </summary>
    Private Sub doEnumeratePerformanceCounterCategories()
        ' An empty device IP, or one of this machine's own (Mono reads its counters only under
        ' the local name), reads the categories of the local machine; otherwise the device's IP is
        ' used as the machine name.
        For Each category As PerformanceCounterCategory In If(Me._device.Network.IP.IsNotEmpty AndAlso Not Stubs.LocalMachine.IsThisMachine(Me._device.Network.IP), PerformanceCounterCategory.GetCategories(Me._device.Network.IP), PerformanceCounterCategory.GetCategories)
            Dim counterCategory As New PerfCounterCategory(category)
            Dim counterList As New List(Of PerformanceCounter)

            ' Get all instance names...
            Dim instanceNames() As String = category.GetInstanceNames

            ' Instanced categories are read once per instance, so every counter appears once for
            ' each instance; single-instance categories are read once without an instance name.
            If instanceNames.IsNotEmpty Then
                Dim instances As New List(Of String)
                instances = instanceNames.ToList
                ' Sorting the copied list orders the counters by instance name, while the original
                ' instanceNames array keeps its order.
                instances.Sort

                ' Populate all performance counters instances...
                For Each instance As String In instances
                    ' Just take care that if there are other paths then skip to next item.
                    If instance.Contains("\") OrElse instance.Contains("/") Then Continue For

                    ' GetCounters(instance) returns counters bound to that instance, so their
                    ' names repeat across instances.
                    For Each counter As PerformanceCounter In category.GetCounters(instance)
                        counterList.Add(counter)
                    Next
                Next
            Else
                ' Populate all performance counters.
                For Each counter As PerformanceCounter In category.GetCounters
                    counterList.Add(counter)
                Next
            End If

            ' Add a new performance counter to the category...
            counterCategory.Counters.Add(New PerfCounter(counterCategory, counterList, instanceNames))

            ' Clear current list and add category to the list...
            counterList.Clear
            Me.performanceCounters.Add(counterCategory)
        Next

        ' Sort categories...
        Me.performanceCounters.Sort
    End Sub

#End Region

#Region " Nested Classes "

    ''' <summary>
    ''' Pairs a counter set with one of its PerformanceCounters, so a list view Tag can give both
    ''' the category, through PerfCounter.Parent, and the counter's name and help text.
    ''' </summary>
    Friend Class PerformanceCategoryAndCounter
        Private _perfCounter As PerfCounter
        Private _counter As PerformanceCounter

        Public Sub New(ByVal perfCounter As PerfCounter, ByVal counter As PerformanceCounter)
            Me._perfCounter = perfCounter
            Me._counter = counter
        End Sub

        Public ReadOnly Property PerfCounter As PerfCounter
            Get
                Return Me._perfCounter
            End Get
        End Property

        Public ReadOnly Property Counter As PerformanceCounter
            Get
                Return Me._counter
            End Get
        End Property
    End Class

#End Region
End Class

End Namespace
