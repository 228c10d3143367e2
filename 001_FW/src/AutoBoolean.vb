''' <summary> A Boolean that may also be left to a default (Auto). Numbered as CheckState: Unchecked, Checked, Indeterminate. </summary>
Public Enum AutoBoolean
    [False] = 0
    [True] = 1
    Auto = 2
End Enum
