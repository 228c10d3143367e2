Namespace AppFramework

    ''' <summary>
    ''' The application log: keeps the entries of this session and writes them to the session's log file.
    ''' </summary>
    Public Class Logging

        Private ReadOnly _parent As App

        ''' <summary> Set by App when a startup step failed. </summary>
        Friend _hasStartupErrors As Boolean

        Public Sub New(ByVal parent As App)
            Me._parent = parent
        End Sub

        ''' <summary> The severity of an entry. </summary>
        Public Enum LogLevel
            Debug
            Normal
            Information
            Warning
            ErrorFriendly
            [Error]
            Fatal
        End Enum

        ''' <summary> One log line. </summary>
        Public Class Entry
            Public Sub New(ByVal text As String, ByVal level As LogLevel, ByVal category As String)
                Me.Time = DateTime.Now
                Me.Text = If(text, "")
                Me.Level = level
                Me.Category = If(category, "")
            End Sub
            Public ReadOnly Property Time As DateTime
            Public ReadOnly Property Text As String
            Public ReadOnly Property Level As LogLevel
            Public ReadOnly Property Category As String
            Public Overrides Function ToString() As String
                Return String.Format("{0:yyyy-MM-dd HH:mm:ss.fff} {1,-13} {2,-12} {3}", Me.Time, Me.Level, Me.Category, Me.Text)
            End Function
        End Class

        ''' <summary> The entries of this session, oldest first. Lock on the list when enumerating from another thread. </summary>
        Public ReadOnly Property Entries As New List(Of Entry)

        ''' <summary> Adds an entry; <paramref name="text"/> and <paramref name="category"/> may be Nothing. </summary>
        Public Function Add(ByVal text As String, Optional ByVal level As LogLevel = LogLevel.Information, Optional ByVal category As String = Nothing) As Entry
            Dim item As New Entry(text, level, category)
            SyncLock Me.Entries
                Me.Entries.Add(item)
            End SyncLock
            Return item
        End Function

        ''' <summary> Writes all entries to the session's log file (Locations.File.Log), replacing its content. </summary>
        Public Sub Save()
            Dim fileName As String = Me._parent.Locations.File.Log
            If String.IsNullOrEmpty(fileName) Then Return
            Dim lines As String()
            SyncLock Me.Entries
                lines = Me.Entries.Select(Function(e) e.ToString()).ToArray()
            End SyncLock
            Try
                Global.System.IO.Directory.CreateDirectory(Global.System.IO.Path.GetDirectoryName(fileName))
                Global.System.IO.File.WriteAllLines(fileName, lines)
            Catch ex As Exception
                Console.Error.WriteLine("Log not saved: " & ex.Message)
            End Try
        End Sub

    End Class

End Namespace
