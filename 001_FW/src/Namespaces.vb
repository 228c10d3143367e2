' Namespaces that the programs import but take nothing from yet; each holds one public type so the Imports resolve.

Namespace Common.Logging

    ''' <summary> Holder of the FW.Common.Logging.Log import; no members are used. </summary>
    Public NotInheritable Class Log
        Private Sub New()
        End Sub
    End Class

End Namespace

Namespace Extensibility

    ''' <summary> Marks the FW.Extensibility namespace. </summary>
    Public NotInheritable Class NamespaceDoc
        Private Sub New()
        End Sub
    End Class

End Namespace

Namespace Extensions

    ''' <summary> Marks the FW.Extensions namespace. </summary>
    Public NotInheritable Class NamespaceDoc
        Private Sub New()
        End Sub
    End Class

End Namespace

Namespace Utilities

    ''' <summary> Marks the FW.Utilities namespace (helpers live in FW.Utility). </summary>
    Public NotInheritable Class NamespaceDoc
        Private Sub New()
        End Sub
    End Class

End Namespace
