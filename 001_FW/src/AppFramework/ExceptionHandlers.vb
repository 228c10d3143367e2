Imports System.Runtime.ExceptionServices
Imports System.Threading

Namespace AppFramework.ExceptionHandlers.Handlers

    ''' <summary>
    ''' Shared parts of the handlers: the App they report to, the report text and the first-chance logger.
    ''' </summary>
    Public NotInheritable Class Core

        ''' <summary> The App whose log and settings the handlers use. </summary>
        Friend Shared _parent As App

        <ThreadStatic> Private Shared isLogging As Boolean

        ''' <summary> Logs a first-chance exception at Debug level (exceptions raised while logging are skipped). </summary>
        Public Shared Sub CatchFirstChanceException(ByVal sender As Object, ByVal e As FirstChanceExceptionEventArgs)
            If isLogging OrElse _parent Is Nothing Then Return
            isLogging = True
            Try
                _parent.Logging.Add(String.Format("{0}: {1}", e.Exception.GetType().FullName, e.Exception.Message), Logging.LogLevel.Debug, "FirstChanceException")
            Finally
                isLogging = False
            End Try
        End Sub

        ''' <summary> The report text: project, version, exception and the Exceptions.AdditionalData pairs. </summary>
        Friend Shared Function Describe(ByVal ex As Exception) As String
            Dim text As New Global.System.Text.StringBuilder()
            text.AppendLine(String.Format("{0} v{1}", ProjectName(), Application.ProductVersion))
            text.AppendLine(If(ex Is Nothing, "Unknown exception.", ex.ToString()))
            If _parent IsNot Nothing AndAlso _parent.Exceptions IsNot Nothing Then
                For Each pair As KeyValuePair(Of String, String) In _parent.Exceptions.AdditionalData
                    text.AppendLine(String.Format("{0}: {1}", pair.Key, pair.Value))
                Next
            End If
            Return text.ToString()
        End Function

        Friend Shared Function ProjectName() As String
            If _parent Is Nothing Then Return Application.ProductName
            If Not String.IsNullOrEmpty(_parent.Exceptions?.OverriddenProjectName) Then Return _parent.Exceptions.OverriddenProjectName
            Return _parent.Settings.Application.NameReadable
        End Function

        ''' <summary> Adds the report to the log; a terminating exception also writes the log file at once. </summary>
        Friend Shared Sub Capture(ByVal ex As Exception, ByVal isTerminating As Boolean)
            If _parent Is Nothing Then Return
            _parent.Logging.Add(Describe(ex), If(isTerminating, Logging.LogLevel.Fatal, Logging.LogLevel.Error), "Exception")
            If isTerminating Then _parent.Logging.Save()
        End Sub

        ''' <summary> Logs the exception and shows its report. </summary>
        Friend Shared Sub Show(ByVal ex As Exception, ByVal isTerminating As Boolean)
            Capture(ex, isTerminating)
            MessageBox.Show(Describe(ex), ProjectName() & " - Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

    End Class

    ''' <summary> Captures exceptions to the log only (HandlingMode.CaptureToLog). </summary>
    Public NotInheritable Class Log
        Public Shared Sub CatchException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
            Core.Capture(e.Exception, False)
        End Sub
        Public Shared Sub CatchDomainException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
            Core.Capture(TryCast(e.ExceptionObject, Exception), e.IsTerminating)
        End Sub
    End Class

    ''' <summary> Logs exceptions and shows them to the user (HandlingMode.CaptureWithNoReporting). </summary>
    Public Class Viewer
        Public Shared Sub CatchException(ByVal sender As Object, ByVal e As ThreadExceptionEventArgs)
            Core.Show(e.Exception, False)
        End Sub
        Public Shared Sub CatchDomainException(ByVal sender As Object, ByVal e As UnhandledExceptionEventArgs)
            Core.Show(TryCast(e.ExceptionObject, Exception), e.IsTerminating)
        End Sub
    End Class

    ''' <summary>
    ''' HandlingMode.MantisBT: logs exceptions and shows the report for the user to file on the project's
    ''' tracker; no tracker connection is made.
    ''' </summary>
    Public NotInheritable Class MantisBT : Inherits Viewer
    End Class

End Namespace
