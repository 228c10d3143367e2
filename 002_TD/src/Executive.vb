' Gathers requests to save the archive and the queue into one pass, driven by a shared Pulse.
' SaveArchive, SaveQueue and SaveArchiveAndQueue raise flags and call Beat. When the pulse times
' out, the handler writes each flagged file. If the Twitter service is processing its queue, the
' handler beats again to put the save off. IsSavingEvent is reset while a pass runs, and
' IsWaitingToSaveEvent is reset while a request is pending. PerformAnyRequiredSaves uses both to
' force a pass at once.
Imports FW.Forms.Components
Imports FW.ExtensionMethods

''' <summary>
''' This class defines the component responsible for periodically persisting the Archive and Queue
''' </summary>
<System.Xml.Serialization.XmlType("TD.Executive")>
Friend Class Executive


    ''' <summary>
    ''' Starts at 2000 and is replaced by the configured SaveInterval whenever
    ''' UpdateExecutiveSettings finds a different value.
    ''' </summary>
    Private Shared WithEvents pulseSave As New FW.Forms.Components.Pulse() With {
        .Interval = 2000
    }

    Private Shared _archiveMarkedForSave As Boolean
    Friend Shared Property ArchiveMarkedForSave() As Boolean
        Get
            Return _archiveMarkedForSave
        End Get
        Private Set(value As Boolean)
            _archiveMarkedForSave = value
            ' BeginInvoke moves the indicator update onto the form's thread without blocking the
            ' caller. The lambda reads the field when it runs, so it shows the latest flag.
            If TD.Common.Forms.Main.IsAvailable Then
                TD.Common.Forms.Main.BeginInvoke(Sub()
                                                     TD.Common.Forms.Main.tssPendingArchiveSave.Visible = _archiveMarkedForSave
                                                 End Sub)
            End If
        End Set
    End Property

    Private Shared _queueMarkedForSave As Boolean
    Friend Shared Property QueueMarkedForSave() As Boolean
        Get
            Return _queueMarkedForSave
        End Get
        Private Set(value As Boolean)
            _queueMarkedForSave = value
            If TD.Common.Forms.Main.IsAvailable Then
                TD.Common.Forms.Main.BeginInvoke(Sub()
                                                     TD.Common.Forms.Main.tssPendingQueueSave.Visible = _queueMarkedForSave
                                                 End Sub)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Both events start signalled, meaning no pass is running and nothing is waiting.
    ''' </summary>
    Friend Shared IsSavingEvent As New System.Threading.ManualResetEvent(initialState:=True)
    Friend Shared IsWaitingToSaveEvent As New System.Threading.ManualResetEvent(initialState:=True)

    Private Shared Sub pulseSave_TimedOut(ByVal sender As Object, ByVal e As FW.Forms.Components.Pulse.TimedOutEventArgs) Handles pulseSave.TimedOut
        ' Beating again keeps the flags set until a later timeout finds the queue idle.
        If TD.Twitter.Service.IsProcessingQueue Then
            pulseSave.Beat()
            Exit Sub
        End If

        ' This is a non-blocking test, so if a pass is already running this timeout does nothing.
        If IsSavingEvent.WaitOne(0) Then

            IsWaitingToSaveEvent.Set()
            IsSavingEvent.Reset()


            ' Each flag is cleared before its file is written, so a Save* call made during the
            ' write marks it again for the next pass.
            If ArchiveMarkedForSave Then
                ArchiveMarkedForSave = False
                TD.Twitter.Archive.Save()
            End If

            If QueueMarkedForSave Then
                QueueMarkedForSave = False
                TD.Twitter.Queue.Save()
            End If

            IsSavingEvent.Set()

        End If
    End Sub

    Friend Shared Sub SaveArchive()
        ' The waiting event is reset before the flag is raised, so PerformAnyRequiredSaves sees
        ' the request as pending.
        IsWaitingToSaveEvent.Reset()
        ArchiveMarkedForSave = True
        pulseSave.Beat()
    End Sub

    Friend Shared Sub SaveQueue()
        IsWaitingToSaveEvent.Reset()
        QueueMarkedForSave = True
        pulseSave.Beat()
    End Sub

    Friend Shared Sub SaveArchiveAndQueue()
        IsWaitingToSaveEvent.Reset()
        ArchiveMarkedForSave = True
        QueueMarkedForSave = True
        pulseSave.Beat()
    End Sub

    Friend Shared Sub PerformAnyRequiredSaves()

        ' For example, after SaveQueue the event is reset, so this is True. If no pass is running,
        ' PerformTimeOut saves now instead of after the interval.
        Dim isWaitingToSave As Boolean = Not IsWaitingToSaveEvent.WaitOne(0)

        If IsSavingEvent.WaitOne(0) Then
            If isWaitingToSave Then
                pulseSave.PerformTimeOut()
            End If
        End If
    End Sub

    Friend Shared Sub UpdateExecutiveSettings()
        ' The interval is only assigned, and the change only logged, when the setting differs.
        If Startup.AppSettings.Advanced.SaveInterval <> pulseSave.Interval Then
            Console.WriteLine("Executive: Updated Settings")
            pulseSave.Interval = Startup.AppSettings.Advanced.SaveInterval
        End If
    End Sub

End Class
