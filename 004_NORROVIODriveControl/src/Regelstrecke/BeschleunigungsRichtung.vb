' Values +1 and -1, so a cast yields a sign factor.
Namespace Regelstrecke
Public Enum BeschleunigungsRichtung
    Beschleunigung = 1
    Bremsen = -1
End Enum
End Namespace
