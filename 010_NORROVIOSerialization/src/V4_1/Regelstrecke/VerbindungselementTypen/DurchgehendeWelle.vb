' Serialized continuous shaft, described only by total inertia and torsional stiffness, which
' GetDurchgehendeWelle copies into Jk and C.
Namespace V4_1.Regelstrecke.VerbindungselementTypen
    Public Class DurchgehendeWelle
        Inherits Verbindungselement

        Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.DurchgehendeWelle

        Public Property MassenträgheitGesamtsystem As TechnischerWert
        Public Property Verdrehsteifigkeit As TechnischerWert

    End Class

End Namespace
