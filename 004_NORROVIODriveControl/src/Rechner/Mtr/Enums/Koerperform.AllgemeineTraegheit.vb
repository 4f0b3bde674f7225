' Body shapes numbered 0 to 5, with AllgemeineTraegheit set apart at 99.
Namespace Rechner.Mtr.Enums
Public Enum Koerperform
    Keine = 0
    HorizontalerZylinder = 1
    VertikalerZylinder
    Quader
    Kugel
    Kegelstumpf
    AllgemeineTraegheit = 99
End Enum
End Namespace
