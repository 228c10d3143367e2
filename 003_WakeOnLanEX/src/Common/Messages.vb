Option Explicit On
Option Strict On
Option Infer Off

Namespace Common.Messages

    ''' <summary>
    ''' Displays messagebox limited to called functions, to ease debugging.
    ''' </summary>
    Friend Class Messages

        ''' <summary>
        ''' Shows an error message box if app data directory is unwritable.
        ''' </summary>
        Friend Shared Sub AppDataDirectoryNotWritable()
            ' Each "|" marks a line break, swapped for vbNewLine below, so "||" leaves a blank
            ' line between paragraphs. Windows paths cannot contain "|", so the appended AppData
            ' path is not altered by the swap.
            Dim Text As String = "The application data directory below is not writable.||" & _
                                 "If the Portable Mode is enabled and the WoLEX directory is located " & _
                                 "on non-writable media, or is contained within the Program Files directory in " & _
                                 "Windows Vista or 7, then this may be the cause of the problem.||There are two " & _
                                 "ways to fix this...||" & _
                                 "Move the WoLEX directory to a writable location such as your desktop, run it, " & _
                                 "disable Portable mode (in the main window's toolbar), exit, then move the " & _
                                 "directory back to its original location.||" & _
                                 "Edit the Settings.xml file contained within the WoLEX directory and change " & _
                                 "PortableMode (within the <Network> tree) to false.||          AppData: " & _
                                 Locations.Path.ApplicationData

            ' This runs after the path is appended, so every "|" in the full text is converted.
            Text = Text.Replace("|", vbNewLine)

            ' This box is modal and blocks until the user presses OK.
            Msg(Text, "Settings not Savable", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

#Region " Messages.Msg "

        ''' <summary>
        ''' Calls a MessageBox.
        ''' </summary>
        ''' <param name="text">Text to be displayed within the MessageBox.</param>
        ''' <param name="caption">String to be displayed in the MessageBox's TitleBar.</param>
        ''' <param name="buttons">Enumeration of MessageBoxButtons.</param>
        ''' <param name="icon">Enumeration of MessageBoxIcons.</param>
        ''' <returns>DialogResult</returns>
        Private Shared Function Msg(ByVal text As String, _
                                    ByVal caption As String, _
                                    ByVal buttons As MessageBoxButtons, _
                                    ByVal icon As MessageBoxIcon) As DialogResult
            ' Every box in this class is shown from here, so one breakpoint catches them all.
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function

#End Region

    End Class

End Namespace
