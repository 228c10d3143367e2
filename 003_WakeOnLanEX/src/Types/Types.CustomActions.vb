' Describes one user-defined action: the path of a program to run, the parameters passed to it, an
' enabled flag and a name, plus a Guid string that the device Events sections store to refer to
' the action. Parameters starts as "%ip", and its DefaultValue matches, so an action left at that
' value is omitted from XML output.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types

    <Serializable, XmlType("Types.CustomAction")>
    Public Class CustomAction
        Private _name As String = ""
        ''' <summary>
        ''' Unlike AddressBook and Device, nothing in this class assigns a GUID, so a new action
        ''' keeps an empty Guid until a caller sets one.
        ''' </summary>
        Private _guid As String = ""
        Private _fileName As String = ""
        Private _parameters As String = "%ip"
        Private _isEnabled As Boolean = True

        ''' <summary>
        ''' Sets only the name. Guid stays empty and the other fields keep their initial values.
        ''' </summary>
        Public Sub New(name As String)

            _name = name

        End Sub

        Public Sub New()
        End Sub

        <Category("General"), DefaultValue(""), Description("The name of the action."), Browsable(True)>
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
            End Set
        End Property

        <Category(""), Description(""), Browsable(True), DefaultValue("")>
        Public Property [Guid] As String
            Get
                Return _guid
            End Get
            Set(value As String)
                _guid = value
            End Set
        End Property

        <Category("General"), DefaultValue(""), Description("The full path and filename of the application to executed for the action."), Browsable(True)>
        Public Property Filename As String
            Get
                Return _fileName
            End Get
            Set(value As String)
                _fileName = value
            End Set
        End Property

        <Category("General"), DefaultValue("%ip"), Description("The parameters that should be passed to the filename for the action."), Browsable(True)>
        Public Property Parameters As String
            Get
                Return _parameters
            End Get
            Set(value As String)
                _parameters = value
            End Set
        End Property

        <Category(""), DefaultValue(True), Description(""), Browsable(True)>
        Public Property IsEnabled As Boolean
            Get
                Return _isEnabled
            End Get
            Set(value As Boolean)
                _isEnabled = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            ' An unnamed action falls back to Object.ToString, which gives the type name. A named
            ' one reads, for example, "CustomAction: Backup".
            Return If(_name Is Nothing OrElse _name.Length <= 0, MyBase.ToString, $"CustomAction: {_name}")
        End Function

    End Class

End Namespace
