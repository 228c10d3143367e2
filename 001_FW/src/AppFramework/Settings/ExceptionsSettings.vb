Namespace AppFramework.Settings

    ''' <summary>
    ''' How unhandled exceptions are handled, and extra data added to their reports.
    ''' </summary>
    Public Class ExceptionsSettings

        Private ReadOnly _parent As App

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

        ''' <summary> The handler App.Initialize attaches. </summary>
        Public Enum HandlingMode
            ''' <summary> No handler. </summary>
            None
            ''' <summary> Log and show a report for the project's tracker. </summary>
            MantisBT
            ''' <summary> Log and show the exception. </summary>
            CaptureWithNoReporting
            ''' <summary> Log the exception only. </summary>
            CaptureToLog
        End Enum

        Public Property Handler As HandlingMode = HandlingMode.CaptureWithNoReporting

        ''' <summary> Log every first-chance exception at Debug level. </summary>
        Public Property CatchFirstChanceExceptions As Boolean

        ''' <summary> The project name used in reports instead of the application name. </summary>
        Public Property OverriddenProjectName As String

        ''' <summary> Name/value pairs added to every report. </summary>
        Public ReadOnly Property AdditionalData As New AdditionalDataCollection

        ''' <summary> Report data; Add replaces an existing value. </summary>
        Public Class AdditionalDataCollection : Inherits Dictionary(Of String, String)
            Public Shadows Sub Add(ByVal key As String, ByVal value As String)
                Me(key) = value
            End Sub
            ''' <summary> Removes all pairs, then adds this one. </summary>
            Public Overloads Sub Clear(ByVal key As String, ByVal value As String)
                Me.Clear()
                Me.Add(key, value)
            End Sub
        End Class

    End Class

End Namespace
