Imports System.Xml.Serialization

Namespace Core.ImportExport.Import
    <XmlType("WoLEX.Core.ImportExport.Import.IImport")>
    Public Interface IImport
        Function Information() As Information
        ''' <summary>
        ''' Failure comes back as ErrorNotValid or ErrorUnknown. No devices are returned here.
        ''' </summary>
        Function Perform(filename As String) As Enumerations.ImportResult
    End Interface
End Namespace
