Imports System.Xml.Serialization

Namespace Core.ImportExport.Import
    <XmlType("WoLEX.Core.ImportExport.Import.IImport")>
    Public Interface IImport
        Function Information() As Information
        ''' <summary>
        ''' Failure comes back in Result as ErrorNotValid or ErrorUnknown; Devices holds what was read.
        ''' </summary>
        Function Perform(filename As String) As ImportResult
    End Interface
End Namespace
