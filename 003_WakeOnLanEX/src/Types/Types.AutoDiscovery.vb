' A flat record of five string settings (language, interface, internet address, dynamic and
' static), each written as an XML attribute rather than a child element. The empty string is both
' the initial value and the declared default, so values that were never set can be left out of the
' XML. Interface and Static are bracketed because they are Visual Basic keywords. The brackets are
' not part of the property names, so the serialised attribute names have no brackets either.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace Types

    <Serializable, XmlType("Types.AutoDiscovery")>
    Public Class AutoDiscovery
        Private _language As String = ""
        Private _interface As String = ""
        Private _internetAddress As String = ""
        Private _dynamic As String = ""
        Private _static As String = ""

        <Category(""), DefaultValue(""), Description(""), Browsable(True)>
        <XmlAttribute>
        Public Property Language As String
            Get
                Return _language
            End Get
            Set(value As String)
                _language = value
            End Set
        End Property

        <Category(""), DefaultValue(""), Description(""), Browsable(True)>
        <XmlAttribute>
        Public Property [Interface] As String
            Get
                Return _interface
            End Get
            Set(value As String)
                _interface = value
            End Set
        End Property

        <Category(""), DefaultValue(""), Description(""), Browsable(True)>
        <XmlAttribute>
        Public Property InternetAddress As String
            Get
                Return _internetAddress
            End Get
            Set(value As String)
                _internetAddress = value
            End Set
        End Property

        <Category(""), DefaultValue(""), Description(""), Browsable(True)>
        <XmlAttribute>
        Public Property Dynamic As String
            Get
                Return _dynamic
            End Get
            Set(value As String)
                _dynamic = value
            End Set
        End Property

        <Category(""), DefaultValue(""), Description(""), Browsable(True)>
        <XmlAttribute>
        Public Property [Static] As String
            Get
                Return _static
            End Get
            Set(value As String)
                _static = value
            End Set
        End Property


    End Class

End Namespace
