' Two stop cycle kinds: En is 0 and EnMinus1 is 1.
Namespace Regelstrecke.Last.AppLast
Public Enum StopZyklusTyp
En = 0
    EnMinus1
End Enum
End Namespace
