' Modal notices for address book synchronisation, shown through App.Message with no caption. The
' "||" in the text uses the same "|" character that is passed as the last argument.
Imports FW.ExtensionMethods
Imports WakeOnLanEX.Startup

Namespace Common.Messages
  <System.Xml.Serialization.XmlType( "WoLEX.Common.Messages.AddressBook" )>
  Friend Class AddressBook

#Region "Methods"
    Friend Shared Sub RemoteUrlIsEmpty()
      App.Message( _
        "The Address Book URL is empty.", _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Information, _
        "\t\", _
        "|" )
    End Sub

    ''' <summary>
    ''' Name and ErrorMessage fill placeholders {0} and {1}, so a Nothing book or result throws
    ''' before any box appears.
    ''' </summary>
    Friend Shared Sub CannotSynchronise( ByVal book As Types.AddressBook, ByVal result As Core.AddressBooks.SynchroniseResult )
      App.Message( _
        String.Format( _
        "There was an error synchronising the {0} address book.||Please ensure that the URL of the address book is correct and that WoLEX has network access.||  Error: {1}", _
        book.Name, result.ErrorMessage ), _
        Nothing, _
        System.Windows.Forms.MessageBoxButtons.OK, _
        System.Windows.Forms.MessageBoxIcon.Error, _
        "\t\", _
        "|" )
    End Sub
#End Region

  End Class
End Namespace
