' Reports file input and output problems and device-history save outcomes. The long
' unwritable-directory notice mixes real line breaks and tabs with "||" markers. It ends with the
' current application data path so the user can find the folder.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.IO" )>
  Friend Class IO

#Region "Methods"
    Friend Shared Sub AppDataDirectoryNotWritable()
      ' vbCrLf and tab runs are placed after each "||" paragraph marker to indent the following
      ' paragraph. The AppData path at the end is read from App.Locations when the message is
      ' built.
      Dim msgBoxText As String = _
        "The application data directory below is not writeable.||" & _
        vbCrLf & vbTab & vbTab & vbTab & _
        "  If the Portable Mode is enabled and the WoLEX directory is located on non-writeable media, or is contained within the Program Files directory in Windows Vista or 7, then this may be the cause of the problem.||" & _
        vbCrLf & vbTab & vbTab & vbTab & _
        "  There are two ways To fix this...||" & _
        vbCrLf & vbTab & vbTab & vbTab & _
        "  Move the WoLEX directory To a writeable location such As your desktop, run it, disable Portable mode (In the main window's toolbar), exit, then move the directory back to its original location.||" & _
        vbCrLf & vbTab & vbTab & vbTab & _
        "  Edit the Settings.jso file contained within the WoLEX directory And change PortableMode (within the <Network> tree) To False.||" & _
        vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & _
        "AppData: " & App.Locations.Path.ApplicationData

      ' Error icon with a fixed caption; the box is modal and offers only OK, so the caller
      ' continues once it is closed.
      App.Message( _
        msgBoxText, _
        "Settings not savable", _
          System.Windows.Forms.MessageBoxButtons.OK, _
          System.Windows.Forms.MessageBoxIcon.Error, _
          "\t\", _
          "|" _
        )
    End Sub

    ''' <summary>
    ''' Paired with DeviceHistory_SavedToFileFailed, so callers show exactly one of the two after
    ''' writing the log.
    ''' </summary>
    Friend Shared Sub DeviceHistory_SavedToFileSuccessfully()
      App.Message( _
        "The log has been successfully saved to the file.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub

    Friend Shared Sub DeviceHistory_SavedToFileFailed()
      App.Message( _
        "There was an error saving the log to the specified file.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Error, _
        "\t\", _
        "|" )
    End Sub
#End Region

  End Class
End Namespace
