' Serialized shaft coupling: like the continuous shaft, but with an added backlash value, and
' converted by GetWellenkupplung.
Imports MR = NORROVIO.Serialization.V4_4.MassentraegheitsRechner

Namespace V4_4.Regelstrecke.VerbindungselementTypen
	Public Class Wellenkupplung
		Inherits Verbindungselement

		Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.Wellenkupplung

		''' <summary>
		''' This differs from MassentraegheitGesamtsystem below only in spelling; that one holds the
		''' calculator object.
		''' </summary>
		Public Property MassenträgheitGesamtsystem As TechnischerWert
		Public Property Verdrehsteifigkeit As TechnischerWert
		Public Property Verdrehspiel As TechnischerWert
		Public Property MassentraegheitGesamtsystem As MR.GesamtSystem

		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_3.Regelstrecke.VerbindungselementTypen.Wellenkupplung)
		End Function
	End Class
End Namespace
