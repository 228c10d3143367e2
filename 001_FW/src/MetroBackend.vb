''' <summary>
''' Holds the active theme and tells subscribed forms when its properties change.
''' </summary>
Public NotInheritable Class MetroBackend

    Private Shared ReadOnly subscriptions As New List(Of Subscription)

    Private Sub New()
    End Sub

    ''' <summary>The theme that forms and controls take their colours from.</summary>
    Public Shared Property ActiveTheme As New Themes.BaseTheme()

    Public Shared Sub AddSubscription(subscription As Subscription)
        SyncLock subscriptions
            If subscription IsNot Nothing AndAlso Not subscriptions.Contains(subscription) Then subscriptions.Add(subscription)
        End SyncLock
    End Sub

    Public Shared Sub RemoveSubscription(subscription As Subscription)
        SyncLock subscriptions
            subscriptions.Remove(subscription)
        End SyncLock
    End Sub

    ''' <summary>Raises PropertyChanged on every subscription.</summary>
    Friend Shared Sub NotifySubscriptions()
        Dim list As Subscription()
        SyncLock subscriptions
            list = subscriptions.ToArray()
        End SyncLock
        For Each s In list
            s.Raise(PropertyChangedEventArgs.Empty)
        Next
    End Sub

    ''' <summary>
    ''' A form's interest in theme changes. The event is raised on the owner's thread.
    ''' </summary>
    Public Class Subscription

        Public Event PropertyChanged(sender As Object, e As PropertyChangedEventArgs)

        Public ReadOnly Property Owner As Form

        Public Sub New(owner As Form)
            Me.Owner = owner
        End Sub

        Friend Sub Raise(e As PropertyChangedEventArgs)
            If Owner IsNot Nothing Then
                If Owner.IsDisposed Then Return
                If Owner.IsHandleCreated AndAlso Owner.InvokeRequired Then
                    Owner.BeginInvoke(New Action(Sub() RaiseEvent PropertyChanged(Owner, e)))
                    Return
                End If
            End If
            RaiseEvent PropertyChanged(If(CObj(Owner), Me), e)
        End Sub

    End Class

    Public Class PropertyChangedEventArgs
        Inherits EventArgs

        Public Shared Shadows ReadOnly Empty As New PropertyChangedEventArgs()
    End Class

End Class
