' Three distribution modes numbered 1 to 3 in declaration order.
Namespace Rechner.Mtr.Enums
Public Enum RaeumlicheVerteilung
    AufEinemPunkt = 1
    GleichverteilungAufKreis
    WinkelverteilungSpeziell
End Enum
End Namespace
