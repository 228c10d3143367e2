' Holds five settings for Ebooks, each a private backing field whose starting value matches its
' DefaultValue attribute. Each is exposed as a browsable property, so a property grid can show it
' and reset it. Every setter stores the value unchanged with no range checks, and the properties
' share no state.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports TD.SharedSettings

Namespace Types.SettingsClasses
  
  
  <XmlType("TD.Types.SettingsClasses.Ebooks")> Public Class Ebooks

#Region "Property Replacements"

    Private _Enabled As Boolean = False
    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(False)>
    Public Property Enabled As Boolean
      Get
        Return _Enabled
      End Get
      Set
        _Enabled = Value
      End Set
    End Property

    Private _InitializeDelay As Integer = 500

    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(500)>
    Public Property InitializeDelay As Integer
      Get
        Return _InitializeDelay
      End Get
      Set
        _InitializeDelay = Value
      End Set
    End Property

    Private _ModelLevel As Integer = 2
    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(2)>
    Public Property ModelLevel As Integer
      Get
        Return _ModelLevel
      End Get
      Set
        _ModelLevel = Value
      End Set
    End Property

    Private _AddPostedTweetsToArchive As Boolean = True
    ''' <summary>
    ''' The only property here with a non-empty Category, so a categorised property grid lists it
    ''' under Behavior, apart from the other four.
    ''' </summary>
    <Category("Behavior")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property AddPostedTweetsToArchive As Boolean
      Get
        Return _AddPostedTweetsToArchive
      End Get
      Set(value As Boolean)
        _AddPostedTweetsToArchive = value
      End Set
    End Property

    ''' <summary>
    ''' Any integer is accepted, including zero or a negative count, because the setter has no
    ''' bounds check.
    ''' </summary>
    Private _TweetGenerationCount As Integer = 100
    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(100)>
    Public Property TweetGenerationCount As Integer
      Get
        Return _TweetGenerationCount
      End Get
      Set(value As Integer)
        _TweetGenerationCount = value
      End Set
    End Property
#End Region

  End Class

End Namespace
