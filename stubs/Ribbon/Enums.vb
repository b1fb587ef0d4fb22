' Stand-in for the Office-style ribbon control library, written for this project (called members only).
' Enumerations: one value each is used by the designer.

Namespace System.Windows.Forms

    Public Enum RibbonElementSizeMode
        None
        Medium
    End Enum

    Public Enum RibbonArrowDirection
        Left
        Right
    End Enum

    Public Enum RibbonOrbStyle
        Office_2010
    End Enum

    Public Enum RibbonTheme
        Blue
    End Enum

End Namespace
