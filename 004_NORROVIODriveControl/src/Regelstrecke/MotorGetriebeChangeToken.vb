' Change kinds 0 to 3, carried by RitzelzahnstangeChangedEventArgs.Token.
Namespace Regelstrecke
Public Enum MotorGetriebeChangeToken
    Hinzugefügt
    Bearbeitet
    Gelöscht
    FavoritGetriebeLoaded
End Enum
End Namespace
