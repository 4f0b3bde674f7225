' Two sides, Left and Right, numbered from zero so Left is the default.
Namespace Enums
    Public Enum Orientation
        Left
        Right
    End Enum
End Namespace
