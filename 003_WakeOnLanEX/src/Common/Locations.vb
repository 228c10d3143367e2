' Turns portable mode on or off by asking the app framework's location settings to copy the
' settings between the per-user application data folder and the application folder. Each toggle
' then shows the Messages.Portable notice that matches the returned FileResult. Each toggle
' returns True only when that result is None, so callers can tell success apart from the two error
' results. A nested Path class forwards folder paths from Startup.App.Locations for code that
' reads them through Locations.Path.
Imports WakeOnLanEX.Startup
Imports WakeOnLanEX.Common.Messages
Imports FW.AppFramework

Namespace Common
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Locations" )>
  Friend Class Locations

#Region "Methods"
    ''' <summary>
    ''' Both error results lead to a failure notice and a False return; any FileResult value not
    ''' handled below shows nothing and also returns False.
    ''' </summary>
    Friend Shared Function EnablePortableMode() As Boolean
      ' Copy from the AppData directory to the application directory.
      Dim result As FW.AppFramework.Settings.LocationsSettings.FileResult = Startup.App.Locations.CopyAppDataToApp( True, True )
      ' ErrorCreateFile gets its own notice because it concerns the Portable marker file, not the
      ' copy itself.
      Select Case result
        Case FW.AppFramework.Settings.LocationsSettings.FileResult.ErrorCreateFile
          Messages.Portable.CreateFileFailed()
        Case FW.AppFramework.Settings.LocationsSettings.FileResult.ErrorCopy
          Messages.Portable.CopyAppDataToAppFailed()
        Case FW.AppFramework.Settings.LocationsSettings.FileResult.None
          Messages.Portable.CopyAppDataToAppSuccessful()
      End Select
      Return ( result = FW.AppFramework.Settings.LocationsSettings.FileResult.None )
    End Function

    Friend Shared Function DisablePortableMode() As Boolean
      ' Copy from the application directory to the AppData directory.
      Dim result As FW.AppFramework.Settings.LocationsSettings.FileResult = Startup.App.Locations.CopyAppToAppData( True )
      Select Case result
        Case FW.AppFramework.Settings.LocationsSettings.FileResult.ErrorCreateFile
          Messages.Portable.CreateFileFailed()
        Case FW.AppFramework.Settings.LocationsSettings.FileResult.ErrorCopy
          Messages.Portable.CopyAppToAppDataFailed()
        Case FW.AppFramework.Settings.LocationsSettings.FileResult.None
          Messages.Portable.CopyAppToAppDataSuccessful()
      End Select
      Return ( result = FW.AppFramework.Settings.LocationsSettings.FileResult.None )
    End Function

    ''' <summary>
    ''' Feat also uses this, after the user answers Yes to an upgrade prompt.
    ''' </summary>
    Friend Shared Sub ShowPurchaseInformation()
      Help.Show( Help.OnlineDocumentation.DOMAIN_PRODUCT_PURCHASE )
    End Sub
#End Region

    ''' <summary> Folders that the older code reads as Locations.Path. </summary>
    Friend Class Path
      ''' <summary>
      ''' Read through on each access, so a change in Startup.App.Locations is seen at once.
      ''' </summary>
      Friend Shared ReadOnly Property ApplicationData As String
        Get
          Return Startup.App.Locations.Path.ApplicationData
        End Get
      End Property

      ''' <summary> Folder of the older theme that Common.Theme loads: theme.xml and its images. </summary>
      Friend Shared ReadOnly Property ActiveTheme As String
        Get
          Return Startup.App.Locations.Path.Themes
        End Get
      End Property
    End Class

  End Class
End Namespace
