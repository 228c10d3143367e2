Imports System.Runtime.CompilerServices

Namespace ExtensionMethods

    ''' <summary> Extension methods on controls and forms. </summary>
    Public Module ControlExtensions

        Private ReadOnly cueBanners As New ConditionalWeakTable(Of Control, String)

        ''' <summary> True when the control or form exists and is not disposed. </summary>
        <Extension>
        Public Function IsAvailable(control As Control) As Boolean
            Return control IsNot Nothing AndAlso Not control.IsDisposed AndAlso Not control.Disposing
        End Function

        <Extension>
        Public Function IsNotAvailable(control As Control) As Boolean
            Return Not IsAvailable(control)
        End Function

        ''' <summary>
        ''' Cue banner (grey hint text in an empty box). Windows draws it through a window message that Mono lacks, so the
        ''' text is only kept with the control.
        ''' </summary>
        <Extension>
        Public Sub SetCueBanner(control As Control, text As String)
            If control Is Nothing Then Return
            cueBanners.Remove(control)
            cueBanners.Add(control, text)
        End Sub

        ''' <summary> Selects and focuses the item, keeping or clearing the other selected items, and scrolls it into view. </summary>
        <Extension>
        Public Sub [Select](item As ListViewItem, keepOtherSelections As Boolean, ensureVisible As Boolean)
            If item Is Nothing OrElse item.ListView Is Nothing Then Return
            If Not keepOtherSelections Then item.ListView.SelectedItems.Clear()
            item.Selected = True
            item.Focused = True
            If ensureVisible Then item.EnsureVisible()
        End Sub

        ''' <summary> Holds back layout and drawing of the control until ResumeDrawing. </summary>
        <Extension>
        Public Sub SuspendDrawing(control As Control)
            control.SuspendLayout()
        End Sub

        <Extension>
        Public Sub ResumeDrawing(control As Control)
            control.ResumeLayout(True)
            control.Refresh()
        End Sub

        ''' <summary> A picture of the form as it is drawn. </summary>
        <Extension>
        Public Function ToBitmap(form As Form) As (Result As Boolean, Image As Image, ErrorMessage As String)
            Try
                Dim picture = New Bitmap(form.Width, form.Height)
                form.DrawToBitmap(picture, New Rectangle(Point.Empty, form.Size))
                Return (True, picture, Nothing)
            Catch ex As Exception
                Return (False, Nothing, ex.Message)
            End Try
        End Function

        ''' <summary> Places the form on the working area of its screen: top/middle/bottom, left/center/right. </summary>
        <Extension>
        Public Sub SetPosition(form As Form, alignment As Global.FW.Forms.Common.Structures.ContentAlignment)
            Dim area = Screen.FromControl(form).WorkingArea
            Dim name = alignment.ToString()
            Dim x = If(name.EndsWith("Left"), area.Left, If(name.EndsWith("Right"), area.Right - form.Width, area.Left + (area.Width - form.Width) \ 2))
            Dim y = If(name.StartsWith("Top"), area.Top, If(name.StartsWith("Bottom"), area.Bottom - form.Height, area.Top + (area.Height - form.Height) \ 2))
            form.StartPosition = FormStartPosition.Manual
            form.Location = New Point(x, y)
        End Sub

        ''' <summary> Selects the tab page of that name, or the one named defaultName when there is none. </summary>
        <Extension>
        Public Sub SelectTabByName(tabControl As TabControl, name As String, defaultName As String)
            Dim page = If(If(String.IsNullOrEmpty(name), Nothing, tabControl.TabPages(name)), If(String.IsNullOrEmpty(defaultName), Nothing, tabControl.TabPages(defaultName)))
            If page IsNot Nothing Then tabControl.SelectedTab = page
        End Sub

        ''' <summary> The check box state as an AutoBoolean: indeterminate is Auto. </summary>
        <Extension>
        Public Function ToInheritableBoolean(checkBox As CheckBox) As AutoBoolean
            Select Case checkBox.CheckState
                Case CheckState.Checked : Return AutoBoolean.True
                Case CheckState.Unchecked : Return AutoBoolean.False
                Case Else : Return AutoBoolean.Auto
            End Select
        End Function

        <Extension>
        Public Function ToCheckState(value As AutoBoolean) As CheckState
            Select Case value
                Case AutoBoolean.True : Return CheckState.Checked
                Case AutoBoolean.False : Return CheckState.Unchecked
                Case Else : Return CheckState.Indeterminate
            End Select
        End Function

        ''' <summary> Sets the text of the sub-item with that name, where there is one. </summary>
        <Extension>
        Public Sub SetSubItemText(subItems As ListViewItem.ListViewSubItemCollection, key As String, text As String)
            If subItems IsNot Nothing AndAlso subItems.ContainsKey(key) Then subItems(key).Text = text
        End Sub

    End Module

End Namespace
