' Asks the user, after ARP sample output has been gathered, whether to open the support form.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.AutoDiscovery" )>
  Friend Class AutoDiscovery

#Region "Methods"
    ''' <summary>
    ''' The notice only informs the user and never touches the clipboard itself; callers act on the
    ''' returned Yes or No.
    ''' </summary>
    Friend Shared Function ArpDebugEntries() As System.Windows.Forms.DialogResult
      Return _
        App.Message( _
        "Arp sample output has been copied to your clipboard.||" & _
        "Would you like to go to the WoLEX support form? You can paste the sample output into the form to send it anonymously (or not, if you so wish) to the author.", _
        "Arp sample output", _
        System.Windows.Forms.MessageBoxButtons.YesNo, _
        System.Windows.Forms.MessageBoxIcon.Question, _
        "\t\", _
        "|" )
    End Function
#End Region

  End Class
End Namespace
