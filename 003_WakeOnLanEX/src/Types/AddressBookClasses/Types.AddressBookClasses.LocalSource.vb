' Stores a back-reference to the AddressBook that owns a locally held book. The parameterless
' constructor leaves Parent as Nothing, and Parent is hidden from XML, JSON and the property grid.
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports Newtonsoft.Json

Namespace Types.AddressBookClasses

    <XmlType("Types.AddressBookClasses.LocalSource")>
    Public Class LocalSource
        Private _parent As AddressBook

        Public Sub New(parent As AddressBook)

            _parent = parent

        End Sub

        Public Sub New()
        End Sub

        <Browsable(False), XmlIgnore, JsonIgnore>
        Public ReadOnly Property Parent() As AddressBook
            Get
                Return _parent
            End Get
        End Property


    End Class

End Namespace
