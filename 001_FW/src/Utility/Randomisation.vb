Namespace Utility

    ''' <summary> One shared random source for the application. </summary>
    Public NotInheritable Class Randomisation

        Private Const Letters As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789"
        Private Const Symbols As String = "!#$%&()+,-;=@[]^_{}~"

        Private Sub New()
        End Sub

        ''' <summary> The shared generator (not thread-safe: use it from one thread at a time). </summary>
        Public Shared ReadOnly Property Random As New System.Random

        ''' <summary> A random non-negative 64-bit number. </summary>
        Public Shared ReadOnly Property NextLong As Long
            Get
                Dim bytes(7) As Byte
                SyncLock Random
                    Random.NextBytes(bytes)
                End SyncLock
                Return BitConverter.ToInt64(bytes, 0) And Long.MaxValue
            End Get
        End Property

        ''' <summary> A random string of letters and digits, or also of symbols when <paramref name="alphaNumericOnly"/> is False. </summary>
        Public Shared Function RandomString(length As Integer, alphaNumericOnly As Boolean) As String
            Dim chars = If(alphaNumericOnly, Letters, Letters & Symbols)
            SyncLock Random
                Return New String(Enumerable.Range(0, length).Select(Function(i) chars(Random.Next(chars.Length))).ToArray)
            End SyncLock
        End Function

    End Class

End Namespace
