Namespace Helpers

    Friend Class Registry

        ''' <summary> The Run key helpers of FW.Registry.Common. </summary>
        Friend Shared Function StartWithWindows(name As String, fileName As String, parameters As String, enable As Boolean) As Boolean
            Return FW.Registry.Common.StartWithWindows(name, fileName, parameters, enable)
        End Function

        Friend Shared Function DoesStartWithWindows(name As String) As Boolean
            Return FW.Registry.Common.DoesStartWithWindows(name)
        End Function

    End Class

End Namespace
