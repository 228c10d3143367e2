' Reports clipboard outcomes to the user through modal App.Message boxes. Each method only shows
' text. None of them retries or reads the clipboard, so callers decide what to do next.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.Clipboard" )>
  Friend Class Clipboard

#Region "Methods"
    ''' <summary>
    ''' The exception's Message is added to the end of the text, so passing Nothing throws instead
    ''' of showing the box.
    ''' </summary>
    Friend Shared Sub AccessError( ByVal ex As System.Exception )
      App.Message( _
        "There was an error accessing the clipboard. Please try again.||    Error: " & ex.Message, _
        "Arp sample output", _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Error, _
        "\t\", _
        "|" )
    End Sub

    Friend Shared Sub DeviceHistory_CopiedToClipboardSuccessfully()
      App.Message( _
        "The log has been successfully copied to the clipboard.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' Adds a second paragraph suggesting that another program may be holding or locking the
    ''' clipboard.
    ''' </summary>
    Friend Shared Sub DeviceHistory_CopyToClipboardFailed()
      App.Message( _
        "There was an error copying the log to the clipboard; please try again.||" & _
        "If it fails again, then there may be an application that is either interferring with the clipboard or has locked it.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Error, _
        "\t\", _
        "|" )
    End Sub
#End Region

  End Class
End Namespace
