Imports System.Threading
Imports FW.Forms
Imports FW.Forms.Components
Imports FW.Forms.Controls.Metro
Imports Xunit

Public Class ControlsMetroTests

    <Fact>
    Public Sub PulseTimesOutOnceAfterTheLastBeat()
        ' count changes only through Interlocked because TimedOut may be raised on another thread,
        ' and CompareExchange(count, 0, 0) below reads it atomically without changing it.
        Dim count = 0
        Using pulse As New Pulse() With {.Interval = 1000}
            AddHandler pulse.TimedOut, Sub(s, e) Interlocked.Increment(count)
            ' Twelve beats 100 ms apart: each Beat restarts the 1000 ms Interval, so the time-out
            ' is counted from the last beat and not from the first.
            For i = 1 To 12
                pulse.Beat()
                Thread.Sleep(100)
            Next
            ' 1200 ms since the first Beat, longer than Interval, but only 100 since the last: no time-out yet.
            Assert.Equal(0, Interlocked.CompareExchange(count, 0, 0))
            ' 2000 ms after the last beat is past the Interval, so exactly one TimedOut is
            ' expected, not one for each of the twelve beats.
            Thread.Sleep(2000)
            Assert.Equal(1, Interlocked.CompareExchange(count, 0, 0))
        End Using
    End Sub

    <Fact>
    Public Sub ApplyDrawsToolStripInTheAccentAndFollowsItsChanges()
        ' ActiveTheme is shared, so the Finally block sets Accent back to Color.Empty and rebuilds
        ' the renderers, keeping the test colours out of later tests.
        Dim theme = FW.MetroBackend.ActiveTheme
        Try
            theme.Colors.Accent = Color.FromArgb(200, 40, 10)
            theme.UpdateRenderers()
            Using strip As New ToolStrip()
                theme.Apply(strip)
                ' Compared through ToArgb because Color equality also compares how a colour was
                ' made, not only its channels.
                Assert.Equal(Color.FromArgb(200, 40, 10).ToArgb(), DirectCast(strip.Renderer, ToolStripProfessionalRenderer).ColorTable.MenuBorder.ToArgb())
                theme.Colors.Accent = Color.FromArgb(10, 120, 60)
                ' The strip is not applied again: UpdateRenderers alone must bring the new accent
                ' to a strip that was themed earlier.
                theme.UpdateRenderers()
                Assert.Equal(Color.FromArgb(10, 120, 60).ToArgb(), DirectCast(strip.Renderer, ToolStripProfessionalRenderer).ColorTable.MenuBorder.ToArgb())
            End Using
        Finally
            theme.Colors.Accent = Color.Empty
            theme.UpdateRenderers()
        End Try
    End Sub

    <Fact>
    Public Sub MinimizeButtonCancelledByHandlerKeepsFormOpen()
        Using form As New MetroForm()
            ' The handler sets e.Cancel, and PerformMinimize must then leave WindowState at
            ' Normal.
            AddHandler form.OnMinimizeButtonClicked, Sub(s, e) e.Cancel = True
            form.PerformMinimize()
            Assert.Equal(FormWindowState.Normal, form.WindowState)
        End Using
    End Sub

End Class
