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
