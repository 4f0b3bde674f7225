Imports System.Xml.Serialization

Namespace V5.Regelstrecke.LastObjekte.Riemen

	''' <summary>
	''' Applikationsdaten des Riementriebs.
	''' </summary>
	<XmlType("Riemen.Applikation")>
	Public Class Applikation
		Inherits LastObjekt

		''' <summary>
		''' LastTyp is read-only, so XmlSerializer does not write it and the load type comes from
		''' the class alone. The distinct XmlType name keeps this Applikation apart from the
		''' Applikation classes of the other two load types when they are serialized together.
		''' </summary>
		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Applikationsdaten
			End Get
		End Property

		''' <summary>
		''' Riementyp (Synchron / Asynchron)
		''' </summary>
		Public Property Riementyp As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Riementyp
		''' <summary>
		''' Axialer Lastangriffspunkt [m] 
		'''  </summary>
		Public Property AxialerLastangriffspunkt As TechnischerWert
		''' <summary>
		''' Durchmesser Scheibe 1 [m] 
		''' </summary>
		Public Property DurchmesserScheibe1 As TechnischerWert
		''' <summary>
		''' Durchmesser Scheibe 2 [m] 
		''' </summary>
		Public Property DurchmesserScheibe2 As TechnischerWert
		''' <summary>
		''' Massenträgheit Scheibe 1 [kg*m^2] 
		''' </summary>
		Public Property MassenträgheitScheibe1 As TechnischerWert
		''' <summary>
		''' Massenträgheit Scheibe 2 [kg*m^2] 
		''' </summary>
		Public Property MassenträgheitScheibe2 As TechnischerWert
		''' <summary>
		''' Vorspannkraft [N] 
		'''  </summary>
		Public Property Vorspannkraft As TechnischerWert
		''' <summary>
		''' Masse Riemen [kg] 
		''' </summary>
		Public Property MasseRiemen As TechnischerWert
		''' <summary>
		''' Durchmesser Spannrolle [m] 
		''' </summary>
		Public Property DurchmesserSpannrolle As TechnischerWert
		''' <summary>
		''' Massenträgheit Spannrolle [Kg*m^2] 
		''' </summary>
		Public Property MassenträgheitSpannrolle As TechnischerWert
		''' <summary>
		''' Rillenwinkel [°] 
		''' </summary>
		Public Property Rillenwinkel As TechnischerWert
		''' <summary>
		''' Reibung[-]
		''' </summary>
		Public Property Reibung As TechnischerWert
		''' <summary>
		''' Wirkungsgrad[-]
		''' </summary>
		Public Property Wirkungsgrad As TechnischerWert
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf die Antriebswelle [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystemJ1 As MassentraegheitsRechner.GesamtSystem
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf die Abtriebswelle [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystemJ2 As MassentraegheitsRechner.GesamtSystem
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf die Motorseite [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystemJS As MassentraegheitsRechner.GesamtSystem
		''' <summary>
		''' Torsionssteifigkeit [N*m/rad]
		''' </summary>
		Public Property Torsionssteifigkeit As TechnischerWert

		''' <summary>
		''' Names the V4_4 class that a stored file of the previous version is read into before it
		''' is upgraded. It must stay the counterpart of this class.
		''' </summary>
		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_4.Regelstrecke.LastObjekte.Riemen.Applikation)
		End Function

		''' <summary>
		''' The stiffness default is set after the base fill, so it holds even if the base copy
		''' touched Torsionssteifigkeit. Every upgraded belt drive gets Wert 1000 with unit ID 2,
		''' whatever the old file held.
		''' </summary>
		Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
			MyBase.FillFromPreviousVersion(previousVersion)
			Torsionssteifigkeit = New TechnischerWert With {.EinheitenID = 2, .Wert = 1000}
		End Sub

	End Class

	''' <summary>
	''' Parametersatz zur approximativen Berechnung.
	''' </summary>
	<XmlType("Riemen.Last")>
	Public Class Last
		Inherits LastObjekt

		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Last
			End Get
		End Property

		''' <summary>
		''' Prozessmoment [N*m] 
		''' </summary>
		Public Property Prozessmoment As TechnischerWert
		''' <summary>
		''' Massenträgheit der Last bezogen auf die Antriebsseite [kg*m^2] 
		''' </summary>
		Public Property MassenträgheitLast As TechnischerWert
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf die Antriebswelle [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

		''' <summary>
		''' Last adds no upgrade step, so only the base fill runs and no default is set here.
		''' </summary>
		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_4.Regelstrecke.LastObjekte.Riemen.Last)
		End Function
	End Class

End Namespace
