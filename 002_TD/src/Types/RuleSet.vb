Imports System.Xml.Serialization
Imports Newtonsoft.Json

Namespace Types

    ''' <summary>A named, versioned set of Tweet Score rules, saved in ScoreRuleSets.json or a .trs file.</summary>
    <XmlType("TD.Types.RuleSet")> Public Class RuleSet

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor; each property keeps its
        ''' initialiser value until loaded data sets it.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Property Name As String = ""
        Public Property Notes As String = ""
        Public Property ImageKey As String = "icon:generic"
        ''' <summary>
        ''' Each new RuleSet gets a fresh Guid from this initialiser. When a saved file has a Guid,
        ''' the deserialiser overwrites it, so the set keeps the same Guid across loads.
        ''' </summary>
        Public Property Guid As String = System.Guid.NewGuid().ToString()
        Public Property Enabled As Boolean = True
        <JsonConverter(GetType(Converters.VersionConverter))> Public Property Version As New Version(1, 0, 0, 0)
        Public Property LastRunDate As Date?
        Public Property LastSelectedRule As String
        Public Property LastSelectedTabText As String
        Public Property Rules As New List(Of Rules.Rule)

        Public Function GetActiveRulesCount() As Integer
            ' Counts only rules whose Enabled is True. An empty Rules list gives 0, and disabled
            ' rules stay in the list.
            Return Rules.Where(Function(r) r.Enabled).Count()
        End Function

    End Class

End Namespace
