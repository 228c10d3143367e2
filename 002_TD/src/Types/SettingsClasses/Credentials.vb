' Holds the Twitter access token and its secret as SecureString values, which a JSON converter
' from FW.IO writes and reads. Json.NET's ShouldSerialize naming pattern makes it skip either
' token while that token is empty or Nothing. HasTwitterCredentials reports true only when both
' tokens are non-empty, and Clear empties both in place.
Imports System.Security
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports TD.SharedSettings
Imports Newtonsoft.Json

Namespace Types.SettingsClasses
  
  
  <XmlType("TD.Types.SettingsClasses.Credentials")> Public Class Credentials

#Region "Declarations"

#End Region

#Region "Constructor(s)/Factory Creator Methods"
    Public Sub New()

    End Sub
#End Region

#Region "Property Replacements"
    ''' <summary>
    ''' Our Twitter Access Token.
    ''' </summary>
    ''' <value>SecureString</value>
    <Browsable(False)>
    <JsonConverter(GetType(FW.IO.JsonConverters.SecureStringConverter))>
    Public Property AT As SecureString = New SecureString()

    <EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    <Browsable(False)>
    Public Function ShouldSerializeAT() As Boolean
      Return AT IsNot Nothing AndAlso AT.Length > 0
    End Function

    ''' <summary>
    ''' Our Twitter Access Token Secret.
    ''' </summary>
    ''' <value>SecureString</value>
    <Browsable(False)>
    <JsonConverter(GetType(FW.IO.JsonConverters.SecureStringConverter))>
    Public Property ATS As SecureString = New SecureString()

    <EditorBrowsable(ComponentModel.EditorBrowsableState.Advanced)>
    <Browsable(False)>
    Public Function ShouldSerializeATS() As Boolean
      Return ATS IsNot Nothing AndAlso ATS.Length > 0
    End Function

    Friend Function HasTwitterCredentials() As Boolean
      Dim Output As Boolean = AT IsNot Nothing AndAlso AT.Length > 0 AndAlso
                              ATS IsNot Nothing AndAlso ATS.Length > 0
      Return Output
    End Function

    ''' <summary>
    ''' Restores the resting state for an instance of this object.
    ''' </summary>
    Friend Sub Clear()
      ' Clears the existing SecureString instances rather than replacing them, so both properties
      ' must be non-Nothing and not read-only; HasTwitterCredentials, by contrast, tolerates
      ' Nothing.
      AT.Clear()
      ATS.Clear()
    End Sub
#End Region

  End Class

End Namespace
