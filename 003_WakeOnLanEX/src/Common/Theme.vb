' Loads the active theme's settings from theme.xml in the active theme folder, keeps them in
' Active, and fills four shared image lists (16, 24, 32 and 48 pixels) with theme images keyed by
' name. Load must run before GetImage or GetImageList give useful results, because it creates the
' blank fallback image, fills the lists and then copies images from them onto controls of the main
' form and the tray menu. Apply later pushes the loaded colour and style settings onto a chosen
' form and its child controls. All state is shared, so every form sees the same theme and images.
Option Explicit On
Option Strict On
Option Infer Off

Imports WakeOnLanEX.Helpers
Imports WakeOnLanEX.Types.Theming
Imports WakeOnLanEX.Enumerations

Namespace Common

    Friend Class Theme

        ''' <summary>
        ''' Starts as a default theme so Apply has settings even before Load runs; Load replaces it
        ''' with the theme read from disk.
        ''' </summary>
        Friend Shared Active As New WakeOnLanEX.Types.Theming.Theme

        ''' <summary>
        ''' Theme image storage.
        ''' </summary>
        Private Shared Images16 As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, _
                                                       .ImageSize = New Size(16, 16)}
        ''' <summary>
        ''' Load never adds a 24x24 image, so after Load this list stays empty and GetImage at
        ''' size24 always returns NoImage.
        ''' </summary>
        Private Shared Images24 As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, _
                                                       .ImageSize = New Size(24, 24)}
        Private Shared Images32 As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, _
                                                       .ImageSize = New Size(32, 32)}
        Private Shared Images48 As New ImageList With {.ColorDepth = ColorDepth.Depth32Bit, _
                                                       .ImageSize = New Size(48, 48)}
        ''' <summary>
        ''' Fallback returned by GetImage when a key or size has no image; it stays Nothing until
        ''' Load runs for the first time.
        ''' </summary>
        Private Shared NoImage As Image

        ''' <summary>
        ''' Load and set the current active theme.
        ''' </summary>
        ''' <returns>Currently always returns False.</returns>
        Friend Shared Function Load() As Boolean

            ' Creates the blank image only once, so later Load calls reuse the same transparent
            ' 48x48 bitmap.
            If NoImage Is Nothing Then
                NoImage = New Bitmap(48, 48, Imaging.PixelFormat.Format32bppArgb)
                With Graphics.FromImage(NoImage)
                    .Clear(Color.Transparent)
                    .Dispose()
                End With
            End If

            ' Find the active theme (folder/theme.xml).
            Dim ActiveThemeXMLPath As String = IO.Path.Combine(Locations.Path.ActiveTheme, "theme.xml")

            ' Load and upgrade the theme.
            Active = File.Load(Of WakeOnLanEX.Types.Theming.Theme)(ActiveThemeXMLPath)

            ' The theme.xml was corrupted probably, which
            ' would have generated null/nothing.
            If Active Is Nothing Then
                ' If File.Load gives Nothing, a default theme is used, and the save below then
                ' overwrites the unreadable theme.xml with these defaults.
                Active = New WakeOnLanEX.Types.Theming.Theme
            End If

            ' Save the theme (upgraded theme sanity!).
            Call File.Save(Active, ActiveThemeXMLPath)

            ' Reset image lists.
            Images16.Images.Clear()
            ' Clearing every list first means a repeated Load call rebuilds the lists from the
            ' theme instead of adding a second copy of each key.
            Images24.Images.Clear()
            Images32.Images.Clear()
            Images48.Images.Clear()


            ' Load images.

            ' Load 16x16 states.
            AddImage(ImageSize.size16, "16_status_unknown", "16_status_unknown")
            ' AddImage returns without adding anything when a file is missing, so a theme may omit
            ' any of these, and lookups of that key then fall back to NoImage.
            AddImage(ImageSize.size16, "16_status_online", "16_status_online")
            AddImage(ImageSize.size16, "16_status_offline", "16_status_offline")
            AddImage(ImageSize.size16, "16_status_error", "16_status_error")
            AddImage(ImageSize.size16, "16_status_fatalerror", "16_status_fatalerror")

            ' The main form's own image list is rebuilt from the 16x16 status images under
            ' different keys, for example "16_status_online" becomes "state_online", so it must
            ' come after the status images are added above.
            Forms.Main.imlImages.Images.Clear()
            Forms.Main.imlImages.Images.Add("state_unknown", _
                                            GetImage(ImageSize.size16, "16_status_unknown"))
            Forms.Main.imlImages.Images.Add("state_online", _
                                            GetImage(ImageSize.size16, "16_status_online"))
            Forms.Main.imlImages.Images.Add("state_offline", _
                                            GetImage(ImageSize.size16, "16_status_offline"))
            Forms.Main.imlImages.Images.Add("state_error", _
                                            GetImage(ImageSize.size16, "16_status_error"))
            Forms.Main.imlImages.Images.Add("state_fatalerror", _
                                            GetImage(ImageSize.size16, "16_status_fatalerror"))


            ' Load 16x16 images.
            AddImage(ImageSize.size16, "16_exclamationmark", "16_exclamationmark")
            AddImage(ImageSize.size16, "16_addressbook_add", "16_addressbook_add")
            AddImage(ImageSize.size16, "16_addressbook_edit", "16_addressbook_edit")
            AddImage(ImageSize.size16, "16_addressbook_remove", "16_addressbook_remove")
            AddImage(ImageSize.size16, "16_portablemode_off", "16_portablemode_off")
            AddImage(ImageSize.size16, "16_portablemode_on", "16_portablemode_on")
            AddImage(ImageSize.size16, "16_customactioneditor", "16_customactioneditor")
            AddImage(ImageSize.size16, "16_custom", "16_custom")
            AddImage(ImageSize.size16, "16_settings", "16_settings")
            AddImage(ImageSize.size16, "16_about", "16_about")
            AddImage(ImageSize.size16, "16_help", "16_help")
            AddImage(ImageSize.size16, "16_minimise", "16_minimise")
            AddImage(ImageSize.size16, "16_sendaction", "16_sendaction")
            AddImage(ImageSize.size16, "16_action_wakeup", "16_action_wakeup")
            AddImage(ImageSize.size16, "16_action_logoff", "16_action_logoff")
            AddImage(ImageSize.size16, "16_action_shutdown", "16_action_shutdown")
            AddImage(ImageSize.size16, "16_action_message", "16_action_message")
            AddImage(ImageSize.size16, "16_window", "16_window")
            AddImage(ImageSize.size16, "16_networkcard", "16_networkcard")
            AddImage(ImageSize.size16, "16_networkplug", "16_networkplug")
            AddImage(ImageSize.size16, "16_selection_all", "16_selection_all")
            AddImage(ImageSize.size16, "16_selection_none", "16_selection_none")
            AddImage(ImageSize.size16, "16_columneditor", "16_columneditor")
            AddImage(ImageSize.size16, "16_customeditor_parameters", "16_customeditor_parameters")
            AddImage(ImageSize.size16, "16_movetotop", "16_movetotop")
            AddImage(ImageSize.size16, "16_moveup", "16_moveup")
            AddImage(ImageSize.size16, "16_movedown", "16_movedown")
            AddImage(ImageSize.size16, "16_movetobottom", "16_movetobottom")
            AddImage(ImageSize.size16, "16_faq", "16_faq")
            AddImage(ImageSize.size16, "16_donate", "16_donate")
            AddImage(ImageSize.size16, "16_folder", "16_folder")
            AddImage(ImageSize.size16, "16_refresh", "16_refresh")
            AddImage(ImageSize.size16, "16_website", "16_website")


            ' Currently manually set images from 16x16.
            ' Each control is given an image read from Images16, so every key used here must be
            ' added above first.
            Forms.Main.tbrMain_AddEntry.Image = GetImage(ImageSize.size16, "16_addressbook_add")
            Forms.Main.tbrMain_EditEntry.Image = GetImage(ImageSize.size16, "16_addressbook_edit")
            Forms.Main.tbrMain_RemoveEntry.Image = GetImage(ImageSize.size16, "16_addressbook_remove")
            ' Only the "off" portable mode image is set here; "16_portablemode_on" is loaded above
            ' but no control in Load uses it.
            Forms.Main.tbrMain_Menu_PortableMode.Image = GetImage(ImageSize.size16, "16_portablemode_off")
            Forms.Main.tbrMain_CustomActions.Image = GetImage(ImageSize.size16, "16_customactioneditor")
            Forms.Main.tbrMain_Menu.Image = GetImage(ImageSize.size16, "16_settings")
            Forms.Main.tbrMain_About.Image = GetImage(ImageSize.size16, "16_about")
            Forms.Main.tbrMain_Help.Image = GetImage(ImageSize.size16, "16_help")
            Forms.Main.tbrMain_Action.Image = GetImage(ImageSize.size16, "16_sendaction")
            Forms.Main.tbrMain_Action_WakeUp.Image = GetImage(ImageSize.size16, "16_action_wakeup")
            Forms.Main.tbrMain_Action_LogOff.Image = GetImage(ImageSize.size16, "16_action_logoff")
            Forms.Main.tbrMain_Action_Shutdown.Image = GetImage(ImageSize.size16, "16_action_shutdown")
            Forms.Main.ctxSendAction_Message.Image = GetImage(ImageSize.size16, "16_action_message")
            Forms.Main.tbrMain_Action_Custom_EditList.Image = GetImage(ImageSize.size16, "16_customactioneditor")
            Forms.Main.ctxAddressBook_Entries_Selection_None.Image = GetImage(ImageSize.size16, "16_selection_none")
            Forms.Main.ctxAddressBook_Entries_Selection_All.Image = GetImage(ImageSize.size16, "16_selection_all")
            ' The online and offline selection items reuse the status images added at the start of
            ' Load, not a separate pair of selection images.
            Forms.Main.ctxAddressBook_Entries_Selection_Online.Image = GetImage(ImageSize.size16, "16_status_online")
            Forms.Main.ctxAddressBook_Entries_Selection_Offline.Image = GetImage(ImageSize.size16, "16_status_offline")
            Forms.Main.ctxAddressBook_Action.Image = GetImage(ImageSize.size16, "16_sendaction")
            Forms.Main.ctxAddressBook_Action_WakeUp.Image = GetImage(ImageSize.size16, "16_action_wakeup")
            Forms.Main.ctxAddressBook_Action_LogOff.Image = GetImage(ImageSize.size16, "16_action_logoff")
            Forms.Main.ctxAddressBook_Action_Shutdown.Image = GetImage(ImageSize.size16, "16_action_shutdown")
            Forms.Main.ctxAddressBook_View_Columns.Image = GetImage(ImageSize.size16, "16_columneditor")
            Forms.Main.ctxAddressBook_Custom.Image = GetImage(ImageSize.size16, "16_custom")
            ' The tray menu's Exit item reuses the log-off action image.
            Systray.ctxSystray_Exit.Image = GetImage(ImageSize.size16, "16_action_logoff")
            Systray.ctxSystray_ToggleWindow.Image = GetImage(ImageSize.size16, "16_window")


            ' Load 32x32.
            AddImage(ImageSize.size32, "32_settings", "32_settings")
            ' None of the 32x32 images is assigned to a control in Load; they are only kept in
            ' Images32 for GetImage and GetImageList.
            AddImage(ImageSize.size32, "32_editentry", "32_editentry")
            AddImage(ImageSize.size32, "32_autodiscovery", "32_autodiscovery")
            AddImage(ImageSize.size32, "32_message", "32_message")
            AddImage(ImageSize.size32, "32_customactioneditor", "32_customactioneditor")


            ' Load 48x48.
            AddImage(ImageSize.size48, "48_addressbook", "48_addressbook")


            ' Currently manually set images from 48x48.
            Forms.Main.picNoEntries_AddEntry.Image = GetImage(ImageSize.size48, "48_addressbook")

        End Function

        ''' <summary>
        ''' Apply the current active theme to a specific form.
        ''' </summary>
        ''' <param name="form">The form to apply the theme onto (Enumerations.Form).</param>
        Friend Shared Sub Apply(ByVal form As WakeOnLanEX.Enumerations.Form)
            ' Picks the theme section for the given form; a form value that matches no branch is
            ' ignored without any change or message.
            If form = Enumerations.Form.Main Then

                ' The window-level settings go first, then each child control gets its own section
                ' of the theme, so a child's own settings are applied after the window's.
                Active.MainWindow.Apply(Forms.Main)
                Active.MainWindow.ToolBar.Apply(Forms.Main.tbrMain)
                Active.MainWindow.AddressBook.Apply(Forms.Main.lvwAddressBook)
                Active.MainWindow.NoEntries.Apply(Forms.Main.graNoEntries)

            ElseIf form = Enumerations.Form.About Then

                Active.AboutWindow.Apply(Forms.About)
                Active.AboutWindow.GradientPanelTop.Apply(Forms.About.graTop)
                Active.AboutWindow.GradientPanelBottom.Apply(Forms.About.graBottom)

            ElseIf form = Enumerations.Form.AutoDiscovery Then

                Active.AutoDiscoveryWindow.Apply(Forms.AutoDiscovery)

            ElseIf form = Enumerations.Form.CustomActionEditor Then

                Active.ActionEditorWindow.Apply(Forms.CustomList)

            End If
        End Sub

#Region " Theme.AddImage (Private) "

        ''' <summary>
        ''' Adds an Image to an internal ImageList from the current active Theme.
        ''' </summary>
        ''' <param name="size">The size ImageList to add the Image to.</param>
        ''' <param name="key">The key associated with the ImageList's Image (ImageList.Images).</param>
        ''' <param name="path">The path to the Image found within the current active Theme.</param>
        Private Shared Sub AddImage(ByVal size As Enumerations.ImageSize, _
                                    ByVal key As String, _
                                    ByVal path As String)
            ' A null result from the theme loader is treated as a missing image and skipped
            ' silently, leaving the key absent so GetImage returns NoImage for it.
            Dim LoadedImage As Image = File.LoadThemeImage(path)
            If LoadedImage Is Nothing Then
                Exit Sub
            End If

            ' The key is the lookup name used later by GetImage; in every call within Load the key
            ' and the path are the same string, such as "16_settings".
            Select Case size
                Case ImageSize.size16
                    Images16.Images.Add(key, LoadedImage)
                Case ImageSize.size24
                    Images24.Images.Add(key, LoadedImage)
                Case ImageSize.size32
                    Images32.Images.Add(key, LoadedImage)
                Case ImageSize.size48
                    Images48.Images.Add(key, LoadedImage)
                Case Else
                    ' Only an ImageSize value outside the four handled sizes reaches here; the
                    ' image is then added to no list, and the user sees an error box naming the
                    ' value.
                    MessageBox.Show("Unknown 'size' passed to Common.Theme.AddImage(). " & _
                                    "size: " & size.ToString, "Theme Error", MessageBoxButtons.OK, _
                                    MessageBoxIcon.Error)
            End Select
        End Sub

#End Region

        ''' <summary>
        ''' Return specific ImageList loaded from current active theme.
        ''' </summary>
        ''' <param name="size">The size ImageList to request.</param>
        ''' <returns>An ImageList of the requested size. Default: size16 ImageList.</returns>
        Friend Shared Function GetImageList(ByVal size As Enumerations.ImageSize) As ImageList
            ' Any value other than 24, 32 or 48, including size16 itself and unknown values,
            ' returns the 16x16 list, so this method never returns Nothing.
            Select Case size
                Case ImageSize.size24
                    Return Images24
                Case ImageSize.size32
                    Return Images32
                Case ImageSize.size48
                    Return Images48
                Case Else
                    Return Images16
            End Select
        End Function

        ''' <summary>
        ''' Returns a specific ImageList's Image based on it's Key.
        ''' </summary>
        ''' <param name="size">The size ImageList to request.</param>
        ''' <param name="key">The key associated with the ImageList's Image (ImageList.Images).</param>
        ''' <returns>If successful, returns the Image. Otherwise, returns a blank image.</returns>
        ''' <remarks>Returns the requested theme image if found, else NoImage.</remarks>
        Friend Shared Function GetImage(ByVal size As Enumerations.ImageSize, _
                                        ByVal key As String) As Image
            ' Starts as Nothing so that an ImageSize value outside the four cases falls through to
            ' the NoImage fallback below.
            Dim RequestedImage As Image = Nothing
            Select Case size
                Case ImageSize.size16
                    ' The ImageList string indexer returns Nothing for a key it does not hold,
                    ' which is what lets a missing theme image fall back to NoImage instead of
                    ' throwing.
                    RequestedImage = Images16.Images.Item(key)
                Case ImageSize.size24
                    RequestedImage = Images24.Images.Item(key)
                Case ImageSize.size32
                    RequestedImage = Images32.Images.Item(key)
                Case ImageSize.size48
                    RequestedImage = Images48.Images.Item(key)
            End Select
            ' If this runs before the first Load, NoImage has not been created yet, so a missing
            ' key returns Nothing rather than a blank image. After Load, a control that asks for
            ' an absent key gets a transparent 48x48 picture.
            If RequestedImage Is Nothing Then
                Return NoImage
            Else
                Return RequestedImage
            End If
        End Function

    End Class

End Namespace
