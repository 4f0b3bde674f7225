' Six measuring positions numbered 0 to 5 in declaration order.
Namespace Regelstrecke.Messuhren
Public Enum Messpunkt
    AußerhalbDerLast
    VorDerLast
    GetriebeAbtrieb
    GetriebeAntrieb
    MotorWelle
    NachDemMotor
End Enum
End Namespace
