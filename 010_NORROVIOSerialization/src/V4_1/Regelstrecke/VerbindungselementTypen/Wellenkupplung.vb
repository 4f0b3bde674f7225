' Serialized shaft coupling: inertia, stiffness and backlash, which GetWellenkupplung maps to Jk,
' C and S.
Namespace V4_1.Regelstrecke.VerbindungselementTypen
    Public Class Wellenkupplung
        Inherits Verbindungselement

        Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.Wellenkupplung

        Public Property MassenträgheitGesamtsystem As TechnischerWert
        Public Property Verdrehsteifigkeit As TechnischerWert
        Public Property Verdrehspiel As TechnischerWert

    End Class

End Namespace
