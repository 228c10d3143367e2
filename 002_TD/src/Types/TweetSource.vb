Imports System.Text.RegularExpressions
Imports System.Xml.Serialization

Namespace Types

    ''' <summary>
    ''' The program a tweet was sent from. Raw is the archive's source field, e.g.
    ''' &lt;a href="https://mobile.twitter.com" rel="nofollow"&gt;Twitter Web App&lt;/a&gt;; Name and Url are read from it.
    ''' Sources sort by name.
    ''' </summary>
    <XmlType("TD.Types.TweetSource")> Public Class TweetSource
        Implements IComparable(Of TweetSource)

        Private Shared ReadOnly Anchor As New Regex("<a\s[^>]*href\s*=\s*""([^""]*)""[^>]*>(.*?)</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)

        Public Sub New(raw As String)
            Me.Raw = If(raw, "")
            Dim m = Anchor.Match(Me.Raw)
            Name = If(m.Success, Net.WebUtility.HtmlDecode(m.Groups(2).Value).Trim(), Me.Raw.Trim())
            Url = If(m.Success, m.Groups(1).Value, "")
        End Sub

        Public ReadOnly Property Raw As String
        Public ReadOnly Property Name As String
        Public ReadOnly Property Url As String

        Public Function CompareTo(other As TweetSource) As Integer Implements IComparable(Of TweetSource).CompareTo
            Return String.Compare(Name, other?.Name, StringComparison.CurrentCultureIgnoreCase)
        End Function

    End Class

End Namespace
