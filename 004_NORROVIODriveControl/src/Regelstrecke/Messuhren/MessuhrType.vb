' Three kinds 0 to 2; Keine is 0 and the default.
Namespace Regelstrecke.Messuhren
Public Enum MessuhrType
    Keine
    RegelstreckenMessuhr
    RegelstreckenElement
End Enum
End Namespace
