' Keeps assembly-wide shared state for the product edition and tweet deletion, exposed through
' read-only shared properties.
Imports System.ComponentModel

Namespace Common
<System.Xml.Serialization.XmlType("TD.Common.Features")>
Friend Class Features

   Friend Const REGISTERED_PLUGIN_GUID As String = "56821F32-5D24-4E29-839D-B0B708FD4852"
   Friend Shared _deleteTweets As Boolean
   Friend Shared ReadOnly REGISTERED_PLUGIN_MINIMUM_VERSION As New System.Version(1, 0, 0, 0)

  ''' <summary>
  ''' Starts as Free (0); the property has no setter, so only assembly or derived code can change
  ''' it.
  ''' </summary>
  Protected Friend Shared _edition As Editions = Editions.Free

   <EditorBrowsable(EditorBrowsableState.Advanced), System.Xml.Serialization.XmlType("TD.Common.Features.Editions")>
   Public Enum Editions As Integer
      Free = 0
      Home = 1
      Enterprise = 2
   End Enum


  ''' <summary>
  ''' Both serializers skip this property, so the edition is never saved or loaded with serialized
  ''' data.
  ''' </summary>
  <Category(""), DefaultValue(GetType(Editions), "Free"), Browsable(False), Description("")>
  <System.Xml.Serialization.XmlIgnore(), Newtonsoft.Json.JsonIgnore()>
  Friend Shared ReadOnly Property Edition() As Editions
    Get
      Return _edition
    End Get
  End Property

  Friend Shared ReadOnly Property DeleteTweets() As Boolean
    Get
      Return _deleteTweets
    End Get
  End Property

End Class
End Namespace
