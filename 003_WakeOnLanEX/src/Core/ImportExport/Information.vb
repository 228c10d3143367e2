' Holds a format's display name and file extension, both fixed by the constructor; the extension
' is stored without a leading dot, as in "csv", and Pools matches requested extensions against it.
Imports System.ComponentModel

Namespace Core.ImportExport
Public Class Information
    Private _FormatName As String = ""
    Private _Extension As String = ""

    Public Sub New(ByVal formatName As String, ByVal [extension] As String)
        _FormatName = formatName
        _Extension = [extension]
    End Sub

    <CategoryAttribute(""), DescriptionAttribute(""), Browsable(True), DefaultValue("")>
    Public ReadOnly Property FormatName() As String
        Get
            Return _FormatName
        End Get
    End Property

    <CategoryAttribute(""), DescriptionAttribute(""), Browsable(True), DefaultValue("")>
    Public ReadOnly Property [Extension]() As String
        Get
            Return _Extension
        End Get
    End Property
End Class
End Namespace
