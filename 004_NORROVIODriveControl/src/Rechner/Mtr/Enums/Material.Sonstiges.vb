' Materials numbered 1 to 3, with Sonstiges set apart at 99.
Namespace Rechner.Mtr.Enums
Public Enum Material
    Aluminium = 1
    Guss
    Stahl
    Sonstiges = 99
End Enum
End Namespace
