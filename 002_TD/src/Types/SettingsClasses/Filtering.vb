Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types.SettingsClasses

    ''' <summary>The filter pane's and search box's state, and the clean-up patterns for eBooks.</summary>
    <XmlType("TD.Types.SettingsClasses.Filtering")> Public Class Filtering

        ''' <summary>
        ''' XmlSerializer leaves out a property whose value equals its DefaultValue. Each attribute
        ''' must therefore stay equal to its initialiser, or a value matching the attribute is
        ''' dropped and comes back as the initialiser's.
        ''' </summary>
        <DefaultValue("")> Public Property Text As String = ""
        <DefaultValue(False)> Public Property UseRegEx As Boolean = False
        <DefaultValue(True)> Public Property RememberSearchQueries As Boolean = True
        <DefaultValue(10)> Public Property RememberSearchQueriesCount As Integer = 10
        Public Property RememberedSearchQueries As New List(Of String)

        ''' <summary>
        ''' All starts True and every flag below starts False, so a fresh instance has no narrowing
        ''' filter set.
        ''' </summary>
        <DefaultValue(True)> Public Property All As Boolean = True
        Public Property IsReply As Boolean
        Public Property IsRetweet As Boolean
        Public Property ContainsMedia As Boolean
        Public Property ContainsHashtags As Boolean
        Public Property ContainsMentions As Boolean
        Public Property ContainsSymbols As Boolean
        Public Property ContainsUrls As Boolean
        Public Property InDeletionQueue As Boolean
        Public Property Source As New List(Of String)
        Public Property Dates As New List(Of Integer)

        <DefaultValue("\bRT\b:?")> Public Property RegexMatchRT As String = "\bRT\b:?"
        <DefaultValue("@\w+:?")> Public Property RegexMatchAt As String = "@\w+:?"
        <DefaultValue("(https?|ftp)://\S+")> Public Property RegexMatchUrl As String = "(https?|ftp)://\S+"

        ''' <summary>Clears every filter: no flag, source, year or search text is left.</summary>
        Public Sub Reset()
            Text = ""
            ' All becomes False here although a new instance starts with True, so a reset state
            ' differs from the defaults. UseRegEx, the remembered queries and the patterns are
            ' left as they are.
            All = False
            IsReply = False
            IsRetweet = False
            ContainsMedia = False
            ContainsHashtags = False
            ContainsMentions = False
            ContainsSymbols = False
            ContainsUrls = False
            InDeletionQueue = False
            ' The lists are cleared in place rather than replaced, so any code holding these list
            ' references sees them empty.
            Source.Clear()
            Dates.Clear()
        End Sub

    End Class

End Namespace
