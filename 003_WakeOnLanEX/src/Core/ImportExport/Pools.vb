' Keeps one shared list of importer instances and one of exporter instances and looks them up by
' file extension. Initialize has to run before any getter, since the lists stay Nothing until then
' and the loops would throw NullReferenceException. Lookups walk the lists in the order added and
' return the first format whose Extension matches, or Nothing when none does.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Core.ImportExport.Export
Imports WakeOnLanEX.Core.ImportExport.Import

Namespace Core.ImportExport
Friend Class Pools
    Friend Shared ReadOnly Property Importers As List(Of IImport)
    Friend Shared ReadOnly Property Exporters As List(Of IExport)

    Friend Shared Sub Initialize()
        '! IMPORTERS
        _Importers = New List(Of IImport)
        ' Regular importers.
        _Importers.Add(New Import.CSV())
        _Importers.Add(New Import.TSV())
        _Importers.Add(New Import.Json())
        _Importers.Add(New Import.Xml())

        '! EXPORTERS
        _Exporters = New List(Of IExport)
        ' Regular exporters
        _Exporters.Add(New Export.CSV())
        _Exporters.Add(New Export.TSV())
        _Exporters.Add(New Export.Text())
        _Exporters.Add(New Export.Json())
        _Exporters.Add(New Export.Xml())
    End Sub

#Region "Getters"
    ''' <summary>
    ''' Accepts "csv", ".csv" or a file name: any input with a dot is cut to its extension, so
    ''' "devices.CSV" becomes "CSV" and then "csv", and "archive.csv.bak" yields "bak".
    ''' </summary>
    Friend Shared Function GetImporterForExtension(ByVal [extension] As String) As IImport
        ' Strip off the "." if needed.
        If [extension].Contains(".") Then
            [extension] = IO.Path.GetExtension([extension]).TrimStart("."c)
        End If

        ' Lowercase the extension.
        [extension] = [extension].ToLower(Global.System.Globalization.CultureInfo.CurrentUICulture)

        ' Try to find importer.
        Dim result As IImport = Nothing
        For Each item As IImport In _Importers
            If item.Information().Extension.ToLower(Global.System.Globalization.CultureInfo.CurrentUICulture) = [extension] Then
                result = item
                Exit For
            End If
        Next

        Return result
    End Function

    ''' <summary>
    ''' Unlike the importer lookup, no dot is stripped here, so ".csv" matches no exporter while
    ''' "csv" or "CSV" does.
    ''' </summary>
    Friend Shared Function GetExporterForExtension(ByVal [extension] As String) As IExport
        ' Lowercase the extension.
        [extension] = [extension].ToLower(Global.System.Globalization.CultureInfo.CurrentUICulture)

        ' Try to find exporter.
        Dim result As IExport = Nothing
        For Each item As IExport In _Exporters
            If item.Information().Extension.ToLower(Global.System.Globalization.CultureInfo.CurrentUICulture) = [extension] Then
                result = item
                Exit For
            End If
        Next

        Return result
    End Function

    Friend Shared Function GetFilterForImporters() As String
        Dim filter As String = ""
        For Each item As IImport In _Importers
            ' With the four importers this builds "*.csv;*.tsv;*.json;*.xml;", a semicolon after
            ' each pattern, before RemoveRight(1) is applied to the end.
            filter &= String.Format("*.{0};", item.Information.Extension)
        Next

        ' Return.
        Return filter.RemoveRight(1)
    End Function

    Friend Shared Function IsSupportedForImport(ByVal fileName As String) As Boolean
        ' Get extension.
        Dim _extension As String = IO.Path.GetExtension(fileName).RemoveLeft(1).ToLower(Global.System.Globalization.CultureInfo.CurrentUICulture)

        ' Has a perfect match already been found?
        For Each item As Import.IImport In _Importers
            ' The registered extension is compared without lowercasing, so it matches only when
            ' stored in lower case, as all four registered here are.
            If item.Information.Extension = _extension Then
                Return True
            End If
        Next

        ' Return.
        Return False
    End Function
#End Region

End Class
End Namespace
