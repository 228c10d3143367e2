' Defines match rules. BaseRule carries an enabled flag, and Rule names a tweet field to test
' along with settings for text, date, like and retweet comparisons. A Rule keeps a reference to
' its RuleSet and an optional ListViewItem, and its pattern and score setters copy their values
' into that item so a displayed list stays current. The parent, the compiled regex and the list
' item are excluded from both JSON and XML, so only plain settings are persisted and those
' references must be set again after loading. The nested MatchField and Comparison enums list the
' fields and comparison modes a rule can use.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports FW.ExtensionMethods

Namespace Types.Rules

    <System.Diagnostics.DebuggerDisplay("Guid: {Guid}, Enabled: {Enabled}")>
    Public Class BaseRule

        ''' <summary>
        ''' Enabled starts True, the same as its DefaultValue, so XmlSerializer writes no Enabled
        ''' value for an enabled rule.
        ''' </summary>
        Public Sub New()
            _Enabled = True
        End Sub

        Private _Enabled As Boolean
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(True)>
        Public Property Enabled() As Boolean
            Get
                Return _Enabled
            End Get
            Set(ByVal value As Boolean)
                _Enabled = value
            End Set
        End Property

    End Class


    ''' <summary>
    ''' DebuggerDisplay shows the field and pattern, for example "[Text] ^abc".
    ''' </summary>
    <System.Xml.Serialization.XmlType("TD.Types.Rule")>
    <DebuggerDisplay("[{Field}] {TextRegexPattern}")>
    Public Class Rule
        Inherits BaseRule

        ''' <summary>
        ''' These are the same values the DefaultValue attributes name, so a new rule serializes
        ''' none of them: Text for the field, LessThan for dates, and GreaterThan for likes and
        ''' retweets.
        ''' </summary>
        Public Sub New()

            Field = MatchField.Text
            CreatedDateComparison = Comparison.LessThan
            LikesComparison = Comparison.GreaterThan
            RetweetsComparison = Comparison.GreaterThan

        End Sub

        ''' <summary>
        ''' Not persisted, so a loaded rule has Nothing here until code assigns it.
        ''' </summary>
        Private _Parent As RuleSet
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <Newtonsoft.Json.JsonIgnore()>
        <System.Xml.Serialization.XmlIgnore()>
        Public Property Parent() As RuleSet
            Get
                Return _Parent
            End Get
            Set(ByVal value As RuleSet)
                _Parent = value
            End Set
        End Property

        Private _Field As MatchField
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(GetType(MatchField), "Text")>
        Public Property Field() As MatchField
            Get
                Return _Field
            End Get
            Set(ByVal value As MatchField)
                _Field = value
            End Set
        End Property

        Private _TextMatchOnce As Boolean
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(False)>
        Public Property TextMatchOnce() As Boolean
            Get
                Return _TextMatchOnce
            End Get
            Set(ByVal value As Boolean)
                _TextMatchOnce = value
            End Set
        End Property

        Private _textRegexPattern As String
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue("")>
        Public Property TextRegexPattern() As String
            Get
                Return _textRegexPattern
            End Get
            Set(ByVal value As String)
                ' The list item's main text mirrors the pattern. The update is skipped when no
                ' item is attached or its ListView is not available. TextRegex is a separate
                ' property and is not rebuilt here.
                _textRegexPattern = value
                If Me.ListViewItem IsNot Nothing AndAlso Me.ListViewItem.ListView.IsAvailable() Then
                    Me.ListViewItem.Text = _textRegexPattern
                End If
            End Set
        End Property

        ''' <summary>
        ''' Not persisted, so after loading it is Nothing until assigned.
        ''' </summary>
        Private _TextRegex As Text.RegularExpressions.Regex
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <Newtonsoft.Json.JsonIgnore()>
        <System.Xml.Serialization.XmlIgnore()>
        Public Property TextRegex() As Text.RegularExpressions.Regex
            Get
                Return _TextRegex
            End Get
            Set(ByVal value As Text.RegularExpressions.Regex)
                _TextRegex = value
            End Set
        End Property

#Region "Sub Properties"

        Private _CreatedDateComparison As Comparison
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(GetType(Comparison), "LessThan")>
        Public Property CreatedDateComparison() As Comparison
            Get
                Return _CreatedDateComparison
            End Get
            Set(ByVal value As Comparison)
                _CreatedDateComparison = value
            End Set
        End Property

        ''' <summary>
        ''' Nullable, so a rule with no date set can be told apart from one set to a real date.
        ''' </summary>
        Private _CreatedDate As Nullable(Of Date)
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        Public Property CreatedDate() As Nullable(Of Date)
            Get
                Return _CreatedDate
            End Get
            Set(ByVal value As Nullable(Of Date))
                _CreatedDate = value
            End Set
        End Property

        Private _LikesComparison As Comparison
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(GetType(Comparison), "GreaterThan")>
        Public Property LikesComparison() As Comparison
            Get
                Return _LikesComparison
            End Get
            Set(ByVal value As Comparison)
                _LikesComparison = value
            End Set
        End Property

        ''' <summary>
        ''' With the constructor defaults, this pairs with LikesComparison as GreaterThan and 0.
        ''' </summary>
        Private _LikesCount As Integer
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(0)>
        Public Property LikesCount() As Integer
            Get
                Return _LikesCount
            End Get
            Set(ByVal value As Integer)
                _LikesCount = value
            End Set
        End Property

        Private _RetweetsComparison As Comparison
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(GetType(Comparison), "GreaterThan")>
        Public Property RetweetsComparison() As Comparison
            Get
                Return _RetweetsComparison
            End Get
            Set(ByVal value As Comparison)
                _RetweetsComparison = value
            End Set
        End Property

        ''' <summary>
        ''' With the constructor defaults, this pairs with RetweetsComparison as GreaterThan and 0.
        ''' </summary>
        Private _RetweetCount As Integer
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(0)>
        Public Property RetweetCount() As Integer
            Get
                Return _RetweetCount
            End Get
            Set(ByVal value As Integer)
                _RetweetCount = value
            End Set
        End Property
#End Region

        Private _matchedScore As Integer
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(0)>
        Public Property MatchedScore As Integer
            Get
                Return _matchedScore
            End Get
            Set(ByVal value As Integer)
                ' The score is also written into sub-item 1 of the attached item, formatted for
                ' the current culture. That item must already have at least two sub-items, or the
                ' indexer throws.
                _matchedScore = value
                If Me.ListViewItem IsNot Nothing AndAlso Me.ListViewItem.ListView.IsAvailable() Then
                    Me.ListViewItem.SubItems(1).Text = _matchedScore.ToString(Globalization.CultureInfo.CurrentCulture)
                End If
            End Set
        End Property

        Private _unmatchedScore As Integer
        <Category("Behavior")>
        <Description("")>
        <Browsable(True)>
        <DefaultValue(0)>
        Public Property UnmatchedScore As Integer
            Get
                Return _unmatchedScore
            End Get
            Set(ByVal value As Integer)
                ' The unmatched score goes to sub-item 2, so an attached item needs three
                ' sub-items: pattern, matched and unmatched.
                _unmatchedScore = value
                If Me.ListViewItem IsNot Nothing AndAlso Me.ListViewItem.ListView.IsAvailable() Then
                    Me.ListViewItem.SubItems(2).Text = _unmatchedScore.ToString(Globalization.CultureInfo.CurrentCulture)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Links the rule to its row in a list view. Browsable(False) hides it from the property
        ''' grid, and it is never persisted.
        ''' </summary>
        Private _ListViewItem As System.Windows.Forms.ListViewItem
        <Category("Behavior")>
        <Description("")>
        <Browsable(False)>
        <Newtonsoft.Json.JsonIgnore()>
        <System.Xml.Serialization.XmlIgnore()>
        Public Property ListViewItem() As System.Windows.Forms.ListViewItem
            Get
                Return _ListViewItem
            End Get
            Set(ByVal value As System.Windows.Forms.ListViewItem)
                _ListViewItem = value
            End Set
        End Property

        ''' <summary>
        ''' XmlSerializer writes enum members by name, so renaming a member breaks XML already saved
        ''' with it.
        ''' </summary>
        <System.Xml.Serialization.XmlType("TD.Types.Rule.MatchField")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Enum MatchField
            Text
            CreatedDate
            Source
            IsRetweeted
            RetweetCount
            QuoteCount
            ReplyCount
            LikeCount
            PossiblySensitive
            FilterLevel
            HashtagEntity
            SymbolEntity
            UrlEntity
            MediaEntity
            UserMentionEntity
        End Enum

        ''' <summary>
        ''' The DefaultValue attributes above name LessThan and GreaterThan as strings, so renaming
        ''' those members must be matched there.
        ''' </summary>
        <System.Xml.Serialization.XmlType("TD.Types.Rule.Comparison")>
        <EditorBrowsable(EditorBrowsableState.Advanced)>
        Public Enum Comparison

            ''' <summary>
            ''' Is Equal (Exact TextMatch)
            ''' </summary>
            Equal

            ''' <summary>
            ''' Is Not Equal (Does Not Match)
            ''' </summary>
            NotEqual

            ''' <summary>
            ''' Is Less Than (Chronologically Before)
            ''' </summary>
            LessThan

            ''' <summary>
            ''' Is Greater Than (Chronologically After)
            ''' </summary>
            GreaterThan

        End Enum

    End Class

End Namespace
