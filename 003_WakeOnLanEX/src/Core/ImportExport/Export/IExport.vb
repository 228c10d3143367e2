' Exporter contract: Information describes the exporter, and Perform writes the devices to
' filename and returns an ExportResult.
Namespace Core.ImportExport.Export
    Public Interface IExport

        Function Information() As Information
        Function Perform(filename As String, devices As ObjectModel.ReadOnlyCollection(Of Types.Device)) As Enumerations.ExportResult

    End Interface
End Namespace
