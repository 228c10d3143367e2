Namespace Forms.Common.Structures

    ''' <summary>Outline kind of a panel: None draws no outline, Flat a one-pixel line.</summary>
    Public Enum Borders
        None = 0
        Flat = 1
    End Enum

    ''' <summary>Placement inside a rectangle; values match System.Drawing.ContentAlignment.</summary>
    Public Enum ContentAlignment
        TopLeft = 1
        TopCenter = 2
        TopRight = 4
        MiddleLeft = 16
        MiddleCenter = 32
        MiddleRight = 64
        BottomLeft = 256
        BottomCenter = 512
        BottomRight = 1024
    End Enum

    ''' <summary>Edges of a rectangle, combinable.</summary>
    <Flags>
    Public Enum Sides
        None = 0
        Top = 1
        Right = 2
        Bottom = 4
        Left = 8
        All = Top Or Right Or Bottom Or Left
    End Enum

End Namespace

Namespace Forms.Common.Common

    ''' <summary>Marks the FW.Forms.Common.Common namespace, which the programs import.</summary>
    Public NotInheritable Class NamespaceDoc
        Private Sub New()
        End Sub
    End Class

End Namespace

Namespace Forms.Extensions

    ''' <summary>Marks the FW.Forms.Extensions namespace, which the programs import.</summary>
    Public NotInheritable Class NamespaceDoc
        Private Sub New()
        End Sub
    End Class

End Namespace
