' Serialized spur gear stage holding gear diameters, inertias, stiffness, helix angle, friction,
' efficiency, backlash and axial load point. It also carries two optional inertia-calculator
' objects, and GetStirnradstufe copies them into DC.Zahnradstufe.
Imports MR = NORROVIO.Serialization.V4_4.MassentraegheitsRechner

Namespace V4_4.Regelstrecke.VerbindungselementTypen
	Public Class Stirnradstufe
		Inherits Verbindungselement

		''' <summary>
		''' The Typ is Zahnradstufe rather than a Stirnradstufe value, and ToDriveControl dispatches
		''' on it.
		''' </summary>
		Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.Zahnradstufe

		Public Property TeilkreisZahnrad1 As TechnischerWert
		Public Property TeilkreisZahnrad2 As TechnischerWert
		Public Property MassenträgheitZahnrad1 As TechnischerWert
		Public Property MassenträgheitZahnrad2 As TechnischerWert
		Public Property Torsionssteifigkeit As TechnischerWert
		Public Property SchrägungswinkelVerzahnung As TechnischerWert
		Public Property Reibmoment As TechnischerWert
		''' <summary>
		''' Converted into the WirkungsgradProzent unit rather than through ToKalkWert.
		''' </summary>
		Public Property Wirkungsgrad As TechnischerWert
		Public Property Verdrehspiel As TechnischerWert
		Public Property AxialerLastangriffspunkt As TechnischerWert
		Public Property MassentraegheitGesamtsystemJM3 As MR.GesamtSystem
		Public Property MassentraegheitGesamtsystemJM4 As MR.GesamtSystem
		
		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_3.Regelstrecke.VerbindungselementTypen.Stirnradstufe)
		End Function
	End Class
End Namespace
