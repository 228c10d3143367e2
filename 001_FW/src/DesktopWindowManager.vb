''' <summary> Desktop colours. Stand-in for the Windows DWM colorization colour: the system highlight colour. </summary>
Public NotInheritable Class DesktopWindowManager

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property ColorizationColor As Color = SystemColors.Highlight

    ''' <summary> Reads the colours again (after the user changed them). </summary>
    Public Shared Sub RefreshProperties()
        _ColorizationColor = SystemColors.Highlight
    End Sub

End Class
