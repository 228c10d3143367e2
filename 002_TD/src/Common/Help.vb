Imports FW.ExtensionMethods


Namespace Common
	''' <summary>
	''' Provides access to the help contained within various locations of the application
	''' </summary>
	<System.Xml.Serialization.XmlType("TD.Common.Help")>
	Friend Class Help

		''' <summary>
		''' Returns False when the browser cannot be launched, after showing the URL for manual
		''' entry. An empty url throws instead.
		''' </summary>
		Friend Shared Function Show(ByVal url As String) As Boolean
			If url.IsEmpty(True) Then Throw New System.ArgumentNullException("url", "The document URL cannot be empty.")
			Dim result = url.LaunchInBrowser
			If Not result.Item1 Then
				Startup.App.Message(String.Format("There was an error attempting to launch the system default browser to view the documentation. Please manually enter the URL below into your browser.{0}{0}    Url: {1}", vbNewLine, url), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Hand, "\t\", "|")
				Return False
			End If

			Return True
		End Function


		''' <summary>
		''' Provides access to online documentation links used throughout the application
		''' </summary>
		<System.Xml.Serialization.XmlType("TD.Common.Help.OnlineDocumentation")>
		Friend Class OnlineDocumentation
			''' <summary>
			''' Root domain address of the website for online help links
			''' </summary>
			Friend Shared ReadOnly Property DOMAIN As String = "http://vendor.example"
			''' <summary>
			''' Root domain address of the product page for online help links
			''' </summary>
			Friend Shared ReadOnly Property DOMAIN_PRODUCT As String = String.Format("{0}/twitter-delitter", DOMAIN)
			''' <summary>
			''' Shared property initialisers run in declaration order, so DOMAIN must stay above
			''' every property built from it. If moved below them, they would be formatted from an
			''' empty base.
			''' </summary>
			Friend Shared ReadOnly Property DOMAIN_PRODUCT_PURCHASE As String = String.Format("{0}/twitter-delitter/purchase", DOMAIN)
			''' <summary>
			''' Root domain address of the products documentation for online help links
			''' </summary>
			Friend Shared ReadOnly Property DOMAIN_PRODUCT_DOCUMENTATION As String = String.Format("{0}/products/twitter-delitter/documentation", DOMAIN)

			<System.Xml.Serialization.XmlType("TD.Common.Help.OnlineDocumentation.Forms")>
			Friend Class FORMS
				''' <summary>
				''' Each page path carries its own leading slash, so the documentation root must not
				''' end in one.
				''' </summary>
				Friend Shared ReadOnly Property HELP_MAIN As String = String.Format("{0}/usage/main-window", DOMAIN_PRODUCT_DOCUMENTATION)
				Friend Shared ReadOnly Property HELP_SETTINGS As String = String.Format("{0}/usage/options-window", DOMAIN_PRODUCT_DOCUMENTATION)
				Friend Shared ReadOnly Property HELP_EBOOKS As String = String.Format("{0}/usage/ebooks-window", DOMAIN_PRODUCT_DOCUMENTATION)
				Friend Shared ReadOnly Property HELP_RATELIMIT As String = String.Format("{0}/usage/rate-limit-window", DOMAIN_PRODUCT_DOCUMENTATION)
				Friend Shared ReadOnly Property HELP_QUEUE As String = String.Format("{0}/usage/queue-window", DOMAIN_PRODUCT_DOCUMENTATION)
				Friend Shared ReadOnly Property HELP_TWEETSCORE As String = String.Format("{0}/usage/tweet-score-window", DOMAIN_PRODUCT_DOCUMENTATION)
			End Class

		End Class

	End Class

End Namespace
