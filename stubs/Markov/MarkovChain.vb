' Stand-in for the Markov library's MarkovChain(Of T) (namespace Markov), written from Twitter Delitter's calls
' (Twitter/Ebooks.vb): New(order), Add(items) and Chain(rand). A plain order-n Markov chain.

Namespace Markov

    ''' <summary>
    ''' Learns sequences of items and generates new sequences from what it learned. Each state is the last
    ''' (at most) <c>order</c> items; the end of a learned sequence is counted as a possible next step too.
    ''' </summary>
    Public Class MarkovChain(Of T)

        Private ReadOnly _order As Integer
        Private ReadOnly _next As New Dictionary(Of String, Dictionary(Of T, Integer))
        Private ReadOnly _ends As New Dictionary(Of String, Integer)
        Private ReadOnly _keys As New Dictionary(Of T, Integer)

        Public Sub New(order As Integer)
            If order < 1 Then Throw New ArgumentOutOfRangeException(NameOf(order))
            _order = order
        End Sub

        ''' <summary>Learns one sequence.</summary>
        Public Sub Add(items As IEnumerable(Of T))
            Dim state As New List(Of T)
            For Each item In items
                Dim key = StateKey(state)
                Dim counts As Dictionary(Of T, Integer) = Nothing
                If Not _next.TryGetValue(key, counts) Then
                    counts = New Dictionary(Of T, Integer)
                    _next.Add(key, counts)
                End If
                counts(item) = If(counts.ContainsKey(item), counts(item), 0) + 1
                Advance(state, item)
            Next
            Dim endKey = StateKey(state)
            _ends(endKey) = If(_ends.ContainsKey(endKey), _ends(endKey), 0) + 1
        End Sub

        ''' <summary>Generates one sequence by a weighted walk from the start state, using the given random source.</summary>
        Public Iterator Function Chain(rand As Random) As IEnumerable(Of T)
            Dim state As New List(Of T)
            Do
                Dim key = StateKey(state)
                Dim counts As Dictionary(Of T, Integer) = Nothing
                _next.TryGetValue(key, counts)
                Dim ends As Integer = If(_ends.ContainsKey(key), _ends(key), 0)
                Dim total As Integer = ends + If(counts Is Nothing, 0, counts.Values.Sum())
                If total = 0 Then Return
                Dim pick As Integer = rand.Next(total)
                If pick < ends Then Return
                pick -= ends
                For Each pair In counts
                    If pick < pair.Value Then
                        Yield pair.Key
                        Advance(state, pair.Key)
                        Exit For
                    End If
                    pick -= pair.Value
                Next
            Loop
        End Function

        Private Sub Advance(state As List(Of T), item As T)
            state.Add(item)
            If state.Count > _order Then state.RemoveAt(0)
        End Sub

        ''' <summary>A state's key: the ids of its items (each distinct item gets an id when first seen).</summary>
        Private Function StateKey(state As List(Of T)) As String
            Dim ids As New List(Of String)(state.Count)
            For Each item In state
                Dim id As Integer
                If item Is Nothing Then
                    id = -1
                ElseIf Not _keys.TryGetValue(item, id) Then
                    id = _keys.Count
                    _keys.Add(item, id)
                End If
                ids.Add(id.ToString(Globalization.CultureInfo.InvariantCulture))
            Next
            Return String.Join(",", ids)
        End Function

    End Class

End Namespace
