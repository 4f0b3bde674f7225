' AC and DC voltage types; AC is zero and therefore the default value.
Namespace Enums
    Public Enum Spannungstyp
        AC
        DC
    End Enum
End Namespace
