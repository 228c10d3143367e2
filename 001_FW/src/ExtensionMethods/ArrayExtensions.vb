Imports System.Runtime.CompilerServices

Namespace ExtensionMethods

    ''' <summary> Extension methods on arrays, lists and other sequences. </summary>
    Public Module ArrayExtensions

        Private ReadOnly randomizer As New Random()

        ''' <summary> True when the sequence is Nothing or has no items. </summary>
        <Extension>
        Public Function IsEmpty(items As IEnumerable) As Boolean
            If items Is Nothing Then Return True
            Dim collection = TryCast(items, ICollection)
            If collection IsNot Nothing Then Return collection.Count = 0
            Return Not items.GetEnumerator().MoveNext()
        End Function

        <Extension>
        Public Function IsNotEmpty(items As IEnumerable) As Boolean
            Return Not IsEmpty(items)
        End Function

        ''' <summary> A randomly chosen item (the default of T for an empty array). </summary>
        <Extension>
        Public Function Pick(Of T)(items As T()) As T
            If items Is Nothing OrElse items.Length = 0 Then Return Nothing
            SyncLock randomizer
                Return items(randomizer.Next(items.Length))
            End SyncLock
        End Function

        ''' <summary> Removes every item after the first count. </summary>
        <Extension>
        Public Sub KeepFirst(items As IList, count As Integer)
            If items Is Nothing Then Return
            For i = items.Count - 1 To Math.Max(0, count) Step -1
                items.RemoveAt(i)
            Next
        End Sub

        ''' <summary> The bytes as one lower-case hex string, e.g. a public key token "b77a5c561934e089". </summary>
        <Extension>
        Public Function ToBasicString(bytes As Byte()) As String
            If bytes Is Nothing Then Return ""
            Return String.Concat(bytes.Select(Function(b) b.ToString("x2", Globalization.CultureInfo.InvariantCulture)))
        End Function

    End Module

End Namespace
