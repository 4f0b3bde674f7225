' Title choices; KeinTitel is zero, so an unset value means no title.
Namespace Personendaten
    Public Enum TitelEnum
        KeinTitel
        Dr
        Prof
    End Enum
End Namespace
