' Three mounting places 0 to 2; NichtEingebaut is the default.
Namespace Regelstrecke.Verbindungselemente
Public Enum VerbindungselementEinbauOrt
    NichtEingebaut
    GetriebeLast
    MotorGetriebe
End Enum
End Namespace
