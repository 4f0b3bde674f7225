Imports System.Xml.Serialization

Namespace V5.Regelstrecke.LastObjekte.RitzelZahnstange

	''' <summary>
	''' Applikationsdaten der Last.
	''' </summary>
	<XmlType("RitzelZahnstange.Applikation")>
	Public Class Applikation
		Inherits LastObjekt

		''' <summary>
		''' Read-only, so XmlSerializer does not write it. The XmlType name
		''' "RitzelZahnstange.Applikation" keeps this class apart from the other Applikation
		''' classes.
		''' </summary>
		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Applikationsdaten
			End Get
		End Property

		''' <summary>
		''' Axialer Lastangriffspunkt [m] 
		'''  </summary>
		Public Property AxialerLastangriffspunkt As TechnischerWert
		''' <summary>
		''' Teilkreisdurchmesser [m] 
		''' </summary>
		Public Property Teilkreisdurchmesser As TechnischerWert
		''' <summary>
		''' Massenträgheit Ritzel [kg*m^2] 
		''' </summary>
		Public Property MassenträgheitRitzel As TechnischerWert
		''' <summary>
		''' Schrägungswinkel Ritzel [°] 
		''' </summary>
		Public Property SchrägungswinkelRitzel As TechnischerWert
		''' <summary>
		''' Neigung Zahnstange [°] 
		''' </summary>
		Public Property Neigung As TechnischerWert
		''' <summary>
		''' Reibung [-] 
		''' </summary>
		Public Property Reibung As TechnischerWert
		''' <summary>
		''' Wirkungsgrad [-] 
		''' </summary>
		Public Property Wirkungsgrad As TechnischerWert
		''' <summary>
		''' Linearsteifigkeit Last [N/m] 
		''' </summary>
		Public Property Linearsteifigkeit As TechnischerWert
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf die Antriebswelle [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_4.Regelstrecke.LastObjekte.RitzelZahnstange.Applikation)
		End Function

		''' <summary>
		''' The default is assigned after the base fill, so it holds even if the base copy touched
		''' Linearsteifigkeit. The value is 1e9 with unit ID 1, not unit ID 2 as in the torsion
		''' defaults. Wert and EinheitenID belong together and must be changed as a pair.
		''' </summary>
		Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
			MyBase.FillFromPreviousVersion(previousVersion)
			Linearsteifigkeit = New TechnischerWert With {.EinheitenID = 1, .Wert = 1000000000.0}
		End Sub
	End Class

	''' <summary>
	''' Parametersatz zur approximativen Berechnung.
	''' </summary>
	<XmlType("RitzelZahnstange.Last")>
	Public Class Last
		Inherits LastObjekt

		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Last
			End Get
		End Property

		''' <summary>
		''' Masse Last [kg] 
		''' </summary>
		Public Property MasseLast As TechnischerWert
		''' <summary>
		''' Zusätzliche Prozesskraft [N] 
		''' </summary>
		Public Property ZusätzlicheProzesskraft As TechnischerWert
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf die Antriebswelle [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

		''' <summary>
		''' No upgrade step here. Fields the base fill leaves untouched get no default.
		''' </summary>
		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_4.Regelstrecke.LastObjekte.RitzelZahnstange.Last)
		End Function
	End Class

	''' <summary>
	''' Parameter des Lastausgleichs.
	''' </summary>
	<XmlType("RitzelZahnstange.Lastausgleich")>
	Public Class Lastausgleich
		Inherits LastObjekt

		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Lastausgleich
			End Get
		End Property

		''' <summary>
		''' Ausgleichsmasse [kg] 
		''' </summary>
		Public Property Ausgleichsmasse As TechnischerWert
		''' <summary>
		''' Ausgleichskraft
		''' </summary>
		Public Property Ausgleichskraft As TechnischerWert
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf die Antriebswelle [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

		''' <summary>
		''' Lastausgleich also upgrades from its V4_4 counterpart, so the returned type must name
		''' the matching V4_4 class.
		''' </summary>
		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_4.Regelstrecke.LastObjekte.RitzelZahnstange.Lastausgleich)
		End Function
	End Class

End Namespace
