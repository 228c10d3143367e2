' Free-edition prompts that tell the user a limit or feature is unavailable and offer purchase
' information. Each prompt is a Yes/No box. Only a Yes answer opens the product purchase
' documentation, either through Locations.ShowPurchaseInformation or through Help.Show with the
' same target. Nothing is returned, so callers cannot see what the user chose.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.Feat" )>
  Friend Class Feat

#Region "Methods"
    ''' <summary>
    ''' The limit shown is read from Features.TotalDevices when the prompt opens. For example, a
    ''' limit of 5 reads "up to 5 total devices".
    ''' </summary>
    Friend Shared Sub TotalDevicesLimitReached()
      If ( _
          App.Message( _
            String.Format( _
            "Sorry, but the Free edition of Wake On LAN Ex only supports up to {0} total devices.||" & _
            "Would you like information on upgrading?", _
            Features.TotalDevices.ToString() ), _
            "Free Edition", _
            System.Windows.Forms.MessageBoxButtons.YesNo, _
            System.Windows.Forms.MessageBoxIcon.Information, _
            "\t\", _
            "|" _
          ) _
        = System.Windows.Forms.DialogResult.Yes _
        ) _
      Then Locations.ShowPurchaseInformation()
    End Sub

    Friend Shared Sub CustomActionsLimitReached()
      ' Same flow as TotalDevicesLimitReached, with the limit taken from
      ' Features.TotalCustomActions and joined into the text by concatenation instead of
      ' String.Format.
      If ( App.Message( "Sorry, but the Free edition of Wake On LAN Ex 3 only supports up to " & Features.TotalCustomActions.ToString() & " custom action.||Would you like information on upgrading?", "Free Edition", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information, "\t\", "|" ) = System.Windows.Forms.DialogResult.Yes ) Then Locations.ShowPurchaseInformation()
    End Sub

    ''' <summary>
    ''' Opens the purchase page through Help.Show directly rather than through
    ''' Locations.ShowPurchaseInformation; both reach the same documentation target.
    ''' </summary>
    Friend Shared Sub NotAvailableInFreeEdition()
      If ( _
          App.Message( _
            "Sorry, but this feature isn't available in the Free Edition.|" & _
            "Would you like more information on purchasing?", _
            "Free Edition", _
            System.Windows.Forms.MessageBoxButtons.YesNo, _
            System.Windows.Forms.MessageBoxIcon.Information, _
            "\t\", _
            "|" _
          ) _
        = System.Windows.Forms.DialogResult.Yes _
        ) _
      Then Help.Show( Help.OnlineDocumentation.DOMAIN_PRODUCT_PURCHASE )
    End Sub
#End Region

  End Class
End Namespace
