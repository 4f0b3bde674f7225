' Serialized belt stage holding pulley diameters, inertias, stiffness, shaft-load inputs,
' friction, efficiency, backlash and axial load point. It also carries two optional
' inertia-calculator objects, and GetRiemenstufe copies all of these into DC.Riemenstufe.
Imports MR = NORROVIO.Serialization.V4_4.MassentraegheitsRechner

Namespace V4_4.Regelstrecke.VerbindungselementTypen
	Public Class Riemenstufe
		Inherits Verbindungselement

		Public Overrides ReadOnly Property Typ As VerbindungselementTyp = VerbindungselementTyp.Riemenstufe

		Public Property TeilkreisRiemenrad1 As TechnischerWert
		Public Property TeilkreisRiemenrad2 As TechnischerWert
		Public Property MassenträgheitRiemenrad1 As TechnischerWert
		Public Property MassenträgheitRiemenrad2 As TechnischerWert
		Public Property Torsionssteifigkeit As TechnischerWert
		''' <summary>
		''' Stored as a Boolean and handed on as InputFvMode, while Wellenbelastung and Trumkraft
		''' are both kept regardless.
		''' </summary>
		Public Property WellenbelastungsAuswahl As Boolean
		Public Property Wellenbelastung As TechnischerWert
		Public Property Trumkraft As TechnischerWert
		Public Property Reibmoment As TechnischerWert
		Public Property Wirkungsgrad As TechnischerWert
		Public Property Verdrehspiel As TechnischerWert
		Public Property AxialerLastangriffspunkt As TechnischerWert
		Public Property MassentraegheitGesamtsystemJM3 As MR.GesamtSystem
		Public Property MassentraegheitGesamtsystemJM4 As MR.GesamtSystem
		
		''' <summary>
		''' Links this class to its V4_3 counterpart in the version upgrade chain.
		''' </summary>
		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_3.Regelstrecke.VerbindungselementTypen.Riemenstufe)
		End Function
	End Class
End Namespace
