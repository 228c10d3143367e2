' Warns when the main window receives an Instrumentation menu selection it does not recognise.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.MainWindow" )>
  Friend Class MainWindow

#Region "Methods"
    ''' <summary>
    ''' Uses vbCrLf instead of the "|" marker to place the menu item's text on its own line; a
    ''' Nothing menuItem throws before the box is shown.
    ''' </summary>
    Friend Shared Sub UnknownActiveInstrumentationSelected( ByVal menuItem As System.Windows.Forms.ToolStripMenuItem )
      App.Message( _
        String.Format( _
        "An unknown Instrumentation menu item was selected. Please report this to the developer, ensuring you include the text below.{0}{1}    Menu Item Text: {2}", _
        vbCrLf, _
        vbCrLf, _
        menuItem.Text ), _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Warning, _
        "\t\", _
        "|" )
    End Sub
#End Region

  End Class
End Namespace
