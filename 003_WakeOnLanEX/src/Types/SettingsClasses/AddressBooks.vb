' Holds address-book display preferences: whether a read-only indicator is shown, on by default,
' and the last selected entry as text.
Imports System.ComponentModel
Namespace Types.SettingsClasses

Public Class AddressBooks

    Private _ShowReadOnlyIndicator As Boolean = True
    <Category("Behavior")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue(True)>
    Public Property ShowReadOnlyIndicator() As Boolean
        Get
            Return _ShowReadOnlyIndicator
        End Get
        Set(ByVal value As Boolean)
            _ShowReadOnlyIndicator = value
        End Set
    End Property

    ''' <summary>
    ''' Starts empty to match DefaultValue, so an unset value is left out of XML output.
    ''' </summary>
    Private _LastSelected As String = ""
    <Category("")>
    <Description("")>
    <Browsable(True)>
    <DefaultValue("")>
    Public Property LastSelected() As String
        Get
            Return _LastSelected
        End Get
        Set(ByVal value As String)
            _LastSelected = value
        End Set
    End Property

End Class

End Namespace
