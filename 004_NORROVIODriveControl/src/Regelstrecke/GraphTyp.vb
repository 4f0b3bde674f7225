' Two graph kinds; Dynamik is 0 and so the default.
Namespace Regelstrecke
Public Enum GraphTyp
    Dynamik = 0
    Zusatzdaten
End Enum
End Namespace
