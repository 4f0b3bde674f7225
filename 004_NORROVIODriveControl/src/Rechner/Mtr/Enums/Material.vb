' Lists the material choices a Material entity can carry as its id.
Namespace Rechner.Mtr.Enums
    Public Enum Material
        Stahl
        Katalogwert
        Aluminium
    End Enum
End Namespace
