Imports System.Runtime.CompilerServices

Namespace ExtensionMethods

    ''' <summary> Extension methods on dates. </summary>
    Public Module DateExtensions

        ''' <summary> How long ago (or ahead) the date is, in words: "just now", "5 minutes ago", "in 2 days". </summary>
        <Extension>
        Public Function ToRelativeTimeString(value As Date) As String
            Dim span = Date.Now - value
            Dim future = span < TimeSpan.Zero
            If future Then span = span.Negate()
            If span.TotalSeconds < 60 Then Return "just now"

            Dim text As String
            If span.TotalMinutes < 60 Then
                text = CInt(Math.Floor(span.TotalMinutes)).ToQuantityString("", "a minute", "{value} minutes")
            ElseIf span.TotalHours < 24 Then
                text = CInt(Math.Floor(span.TotalHours)).ToQuantityString("", "an hour", "{value} hours")
            ElseIf span.TotalDays < 30 Then
                text = CInt(Math.Floor(span.TotalDays)).ToQuantityString("", "a day", "{value} days")
            ElseIf span.TotalDays < 365 Then
                text = CInt(Math.Floor(span.TotalDays / 30)).ToQuantityString("", "a month", "{value} months")
            Else
                text = CInt(Math.Floor(span.TotalDays / 365)).ToQuantityString("", "a year", "{value} years")
            End If
            Return If(future, $"in {text}", $"{text} ago")
        End Function

        ''' <summary> Called by App on exit. These methods hold no state, so there is nothing to release. </summary>
        Public Sub CleanUpDateExtensions()
        End Sub

    End Module

End Namespace
