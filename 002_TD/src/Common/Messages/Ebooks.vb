' Holds one shared prompt telling the user that the eBooks feature needs imported tweets, shown in
' an information box titled eBooks.
Namespace Common.Messages
	Friend Class Ebooks
		Friend Shared Sub NoImportedTweets()
			TD.Startup.App.Message("The eBooks feature requires that existing tweets have been imported into Twitter Delitter.||Either press F2 after dismissing this message or click on the Twitter - Import Twitter Data menu item and follow the prompts given.", "eBooks", MessageBoxButtons.OK, MessageBoxIcon.Information, "\t\", "|")
		End Sub
	End Class
End Namespace
