' Serialized continuous shaft holding a total inertia and a torsional stiffness as
' TechnischerWert, plus an optional inertia-calculator object.
' Verbindungselement.GetDurchgehendeWelle turns it into DC.DurchgehendeWelle.
Imports MR = NORROVIO.Serialization.V4_4.MassentraegheitsRechner

Namespace V4_4.Regelstrecke.VerbindungselementTypen
	Public Class DurchgehendeWelle
		Inherits Verbindungselement

		Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.DurchgehendeWelle

		Public Property MassenträgheitGesamtsystem As TechnischerWert
		Public Property Verdrehsteifigkeit As TechnischerWert
		Public Property MassentraegheitGesamtsystem As MR.GesamtSystem

		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_3.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle)
		End Function
	End Class
End Namespace
