' Three protection classes 0 to 2; IP54 is the default value.
Namespace Entities
Public Enum GetriebeSchutzart
    IP54 = 0
    IP65
    IP69K
End Enum
End Namespace
