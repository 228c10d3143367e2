' Notices for switching portable mode, used by Common.Locations after it copies settings between
' the per-user application data folder and the application folder. Failure texts list source and
' destination paths so the user can copy the files by hand. The paths are read from App.Locations
' when the text is built. The two copy directions use mirrored paths: the application folder's
' Settings subfolder on one side and the application data folder on the other. CopyAppDataToApp
' only asks the question and returns the answer; it copies nothing.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.Portable" )>
  Friend Class Portable

#Region "Methods"
    ''' <summary>
    ''' The Portable file path is appended straight after the last sentence with leading spaces; no
    ''' "|" marker comes before it.
    ''' </summary>
    Friend Shared Sub CreateFileFailed()
      App.Message( _
        "WoLEX couldn't create the required Portable file within its application directory. This can typically happen if WoLEX is running from the Program Files directory; you may need to run WoLEX with admin rights, or manually create the file below (it doesn't need to contain anything; it just needs to exist)." & _
        String.Format( _
          "      {0}", _
          App.Locations.File.Portable ), _
        "Cannot Create Portable File", _
        MessageBoxButtons.OK, _
        MessageBoxIcon.Error, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' Returns the user's Yes or No answer; the caller decides whether to perform the copy.
    ''' </summary>
    Friend Shared Function CopyAppDataToApp() As DialogResult
      Return _
        App.Message( _
          "Would you like to copy the settings contained within the system's WoLEX data folder to the WoLEX application folder?", _
          "Copy Settings", _
          MessageBoxButtons.YesNo, _
          MessageBoxIcon.Question, _
          "\t\", _
          "|" )
    End Function

    ''' <summary>
    ''' Source is the application data folder; the destination is the application folder with
    ''' "\Settings" appended.
    ''' </summary>
    Friend Shared Sub CopyAppDataToAppFailed()
      App.Message( _
        "The settings couldn't be copied; you may have to do the copy manually. Please copy the SOURCE path to the DEST path, below.||" & _
        "    Source: " & App.Locations.Path.ApplicationData & _
        "|    " & App.Locations.Path.Application & "\Settings", _
        Nothing, _
        MessageBoxButtons.OK, _
        MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' Tells the user to restart, because the copied settings are used only on the next start.
    ''' </summary>
    Friend Shared Sub CopyAppDataToAppSuccessful()
      App.Message( _
        "The settings have been copied over to the WoLEX application directory; they will be used when WoLEX is next restarted." & _
        "||" & _
        "Please restart WoLEX as soon as possible as any further changes will not be reflected until the restart.", _
        Nothing, _
        MessageBoxButtons.OK, _
        MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' The counterpart of CopyAppDataToAppSuccessful for the opposite direction, with the same
    ''' restart advice.
    ''' </summary>
    Friend Shared Sub CopyAppToAppDataSuccessful()
      App.Message( _
        "The settings have been copied from the WoLEX application directory to the current user's AppData directory; they will be used when WoLEX is next restarted." & _
        "||" & _
        "Please restart WoLEX as soon as possible as any further changes will not be reflected until the restart.", _
        Nothing, _
        MessageBoxButtons.OK, _
        MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' Mirrors CopyAppDataToAppFailed. {0} becomes the application folder followed by "\Settings"
    ''' as the source, and {1} becomes the application data folder as the destination.
    ''' </summary>
    Friend Shared Sub CopyAppToAppDataFailed()
      App.Message( _
        String.Format( _
          "The settings couldn't be copied; you may have to do the copy manually. Please copy the SOURCE path to the DEST path, below.||" & _
          "    Source: {0}\Settings" & _
          "|    {1}", _
          App.Locations.Path.Application, _
          App.Locations.Path.ApplicationData ), _
        Nothing, _
        MessageBoxButtons.OK, _
        MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub
#End Region

  End Class
End Namespace
