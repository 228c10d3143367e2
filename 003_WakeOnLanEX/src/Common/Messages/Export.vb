' Shows the outcome of exporting devices as modal App.Message notices. A success notice and
' per-result failure text are kept apart, so callers pick the method that matches the exporter's
' outcome.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup
Imports WakeOnLanEX.Enumerations

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.Export" )>
  Friend Class Export

#Region "Methods"
    Friend Shared Sub NoExporterFoundForExtension()
      App.Message( _
        "No exporter was found that can handle the selected file format.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' The text speaks of the highlighted devices, so it fits callers that export only the current
    ''' selection.
    ''' </summary>
    Friend Shared Sub ExportSuccessful()
      App.Message( _
        "The selected (highlighted) devices has been successfully exported to the selected file.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' Only ExportResult.ErrorUnknown has a message here; any other result value passes through the
    ''' Select without showing anything.
    ''' </summary>
    Friend Shared Sub ExportFailed( ByVal result As ExportResult )
      Select Case result

        Case ExportResult.ErrorUnknown
          App.Message( _
            "The export has failed due to an unknown reason.", _
            Nothing, _
            System.Windows.Forms.MessageBoxButtons.OK, _
            System.Windows.Forms.MessageBoxIcon.Error, _
            "\t\", _
            "|" )

      End Select
    End Sub
#End Region

  End Class
End Namespace
