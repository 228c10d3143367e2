' Groups the entity lists attached to a tweet (media, hashtags, symbols, URLs and user mentions)
' as an XML-serializable type shown in property grids. Each list has a ShouldSerialize method that
' follows the XmlSerializer and designer convention, so a list that is empty or Nothing is left
' out of the output. The constructor creates all five lists empty, so a new instance serializes
' with no entity elements. Callers can add to any list without checking for Nothing.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types

    <System.Xml.Serialization.XmlType("TD.Types.Entities")>
    Public Class Entities

        ''' <summary>
        ''' Nothing only if a caller assigns it, since the constructor sets a new list.
        ''' </summary>
        Private _Media As List(Of TweetEntities.MediaEntity)
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        Public Property Media() As List(Of TD.Types.TweetEntities.MediaEntity)
            Get
                Return _Media
            End Get
            Set(ByVal value As List(Of TD.Types.TweetEntities.MediaEntity))
                _Media = value
            End Set
        End Property

        ''' <summary>
        ''' Hidden from editors and grids because it only serves the serialization convention. For
        ''' example, a new instance has Count 0, so this returns False and Media is not written.
        ''' </summary>
        <EditorBrowsable(EditorBrowsableState.Never)>
        <Browsable(False)>
        Public Function ShouldSerializeMedia() As Boolean
            Return (_Media IsNot Nothing AndAlso _Media.Count > 0)
        End Function

        Private _Hashtags As List(Of TweetEntities.HashtagEntity)
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        Public Property Hashtags() As List(Of TD.Types.TweetEntities.HashtagEntity)
            Get
                Return _Hashtags
            End Get
            Set(ByVal value As List(Of TD.Types.TweetEntities.HashtagEntity))
                _Hashtags = value
            End Set
        End Property

        <EditorBrowsable(EditorBrowsableState.Never)>
        <Browsable(False)>
        Public Function ShouldSerializeHashtags() As Boolean
            ' Same rule as Media: Hashtags is written only when it holds at least one entity.
            Return (_Hashtags IsNot Nothing AndAlso _Hashtags.Count > 0)
        End Function

        Private _Symbols As List(Of TweetEntities.SymbolEntity)
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        Public Property Symbols() As List(Of TD.Types.TweetEntities.SymbolEntity)
            Get
                Return _Symbols
            End Get
            Set(ByVal value As List(Of TD.Types.TweetEntities.SymbolEntity))
                _Symbols = value
            End Set
        End Property

        <EditorBrowsable(EditorBrowsableState.Never)>
        <Browsable(False)>
        Public Function ShouldSerializeSymbols() As Boolean
            ' Symbols is written only when the list is non-empty.
            Return (_Symbols IsNot Nothing AndAlso _Symbols.Count > 0)
        End Function

        Private _Urls As List(Of TweetEntities.UrlEntity)
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        Public Property Urls() As List(Of TD.Types.TweetEntities.UrlEntity)
            Get
                Return _Urls
            End Get
            Set(ByVal value As List(Of TD.Types.TweetEntities.UrlEntity))
                _Urls = value
            End Set
        End Property

        <EditorBrowsable(EditorBrowsableState.Never)>
        <Browsable(False)>
        Public Function ShouldSerializeUrls() As Boolean
            ' Urls is written only when the list is non-empty.
            Return (_Urls IsNot Nothing AndAlso _Urls.Count > 0)
        End Function

        Private _UserMentions As List(Of TweetEntities.UserMentionEntity)
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        Public Property UserMentions() As List(Of TD.Types.TweetEntities.UserMentionEntity)
            Get
                Return _UserMentions
            End Get
            Set(ByVal value As List(Of TD.Types.TweetEntities.UserMentionEntity))
                _UserMentions = value
            End Set
        End Property

        <EditorBrowsable(EditorBrowsableState.Never)>
        <Browsable(False)>
        Public Function ShouldSerializeUserMentions() As Boolean
            ' UserMentions is written only when the list is non-empty.
            Return (_UserMentions IsNot Nothing AndAlso _UserMentions.Count > 0)
        End Function

        ''' <summary>
        ''' The properties are assigned rather than the fields, so any setter logic added later also
        ''' runs here.
        ''' </summary>
        Public Sub New()
            Media = New List(Of TweetEntities.MediaEntity)
            Hashtags = New List(Of TweetEntities.HashtagEntity)
            Symbols = New List(Of TweetEntities.SymbolEntity)
            Urls = New List(Of TweetEntities.UrlEntity)
            UserMentions = New List(Of TweetEntities.UserMentionEntity)
        End Sub

    End Class

End Namespace
