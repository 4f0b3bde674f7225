' Lists the five body shapes that KoerperForm subclasses report through FormTyp.
Namespace Rechner.Mtr.Enums
    Public Enum Koerperform
        Quader
        VertikalerZylinder
        HorizontalerZylinder
        Kugel
        Kegelstumpf
    End Enum
End Namespace
