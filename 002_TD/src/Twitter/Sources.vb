' Holds the shared list of tweet sources and checks a raw source string against it, ignoring case.
Namespace Twitter
    <System.Xml.Serialization.XmlType("TD.Twitter.Sources")>
    Friend Class Sources
        Friend Shared List As List(Of TD.Types.TweetSource)

        ''' <summary>
        ''' Both sides are upper-cased invariantly, so "Web" matches "WEB". A Nothing raw value
        ''' throws, and so does a Nothing List.
        ''' </summary>
        Friend Shared Function IsSourceInList(raw As String) As Boolean
            raw = raw.ToUpperInvariant()
            For Each source In TD.Twitter.Sources.List
                If source.Raw.ToUpperInvariant() = raw Then
                    Return True
                End If
            Next
            Return False
        End Function
    End Class
End Namespace
