Namespace AppFramework.Forms
''' <summary>
''' The splash window: a gradient panel with the program's image and title, and a status line.
''' </summary>
Public Class Splash : Inherits Form

#Region " Fields "

    Friend graBackground As FW.Forms.Controls.GradientPanel
    Private ReadOnly labStatus As Label

#End Region

#Region " Constructor "

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.None
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(480, 280)
        Me.graBackground = New FW.Forms.Controls.GradientPanel With {.Dock = DockStyle.Fill}
        Me.labStatus = New Label With {.Dock = DockStyle.Bottom, .Height = 24, .BackColor = Color.Transparent,
                                       .TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(8, 0, 0, 0)}
        Me.graBackground.Controls.Add(Me.labStatus)
        Me.Controls.Add(Me.graBackground)
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Shows a status text on the splash.
    ''' </summary>
    Public Sub SplashText(ByVal text As String)
        If Me.IsDisposed Then Return
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of String)(AddressOf Me.SplashText), text)
            Return
        End If
        Me.labStatus.Text = text
        Me.labStatus.Refresh()
    End Sub

#End Region

End Class
End Namespace
