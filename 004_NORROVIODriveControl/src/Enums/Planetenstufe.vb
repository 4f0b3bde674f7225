' Stage identifiers 1 to 4, with WinkelStufe after three planetary stages.
Namespace Enums
Public Enum Planetenstufe
    PlanetenStufe1 = 1
    PlanetenStufe2 = 2
    PlanetenStufe3 = 3
    WinkelStufe = 4
End Enum
End Namespace
