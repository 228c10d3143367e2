' Wraps a network adapter string in a form that also adds a help button to its title-bar buttons.
' The constructor stores the caller's adapter value, and the NetworkAdapter property reads and
' writes that same field. On load the form creates the help button and adds it to the window
' button collection. A click on it opens the online documentation page for this window.
Namespace Forms
Friend Partial Class NetworkAdapters
  Inherits FW.Forms.MetroForm


  '---------------------------------------------------------------------------------------------------------------------------------------------------
  'PRIVATES
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Private WithEvents windowButtonHelp As FW.Forms.Controls.Metro.WindowButtons.HelpButton
  ''' <summary>
  ''' Starts empty, but the constructor overwrites it with whatever the caller passes, including
  ''' Nothing.
  ''' </summary>
  Private _networkAdapter As String = ""


  '---------------------------------------------------------------------------------------------------------------------------------------------------
  'CTOR
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Public Sub New(ByVal networkAdapter As String)
    MyBase.New

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _networkAdapter = networkAdapter
  End Sub


  '---------------------------------------------------------------------------------------------------------------------------------------------------
  'PUBLIC PROPERTIES
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Friend Property NetworkAdapter As String
    Get
      Return _networkAdapter
    End Get
    Set
      _networkAdapter = Value
    End Set
  End Property


  '---------------------------------------------------------------------------------------------------------------------------------------------------
  'EVENTS/HOOKS
  '---------------------------------------------------------------------------------------------------------------------------------------------------
  Private Sub NetworkAdapters_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
    ' The button is built at load time rather than in the designer. Assigning it to the WithEvents
    ' field is what connects windowButtonHelp_Clicked to its Clicked event.
    Me.windowButtonHelp = New FW.Forms.Controls.Metro.WindowButtons.HelpButton(True) With {
      .MarginTop = 1,
      .ToolTip = "Display the online documentation for this window..."
    }
    ' The button only appears among the window buttons once it is added to this collection.
    Me.WindowButtonsCollection.Buttons.Add(Me.windowButtonHelp)

    Me.NetworkAdapter = _networkAdapter
  End Sub

  Private Sub windowButtonHelp_Clicked(ByVal sender As Object, ByVal e As FW.Forms.Controls.Metro.WindowButtons.Button.ClickedEventArgs) Handles windowButtonHelp.Clicked
    WakeOnLanEX.Common.Help.Show(WakeOnLanEX.Common.Help.OnlineDocumentation.FORMS.HELP_NETWORK_ADAPTERS)
  End Sub
End Class
End Namespace
