Imports System.Xml.Serialization

Namespace V5.Regelstrecke.LastObjekte.Schubkurbel

	''' <summary>
	''' Applikationsdaten der Last.
	''' </summary>
	<XmlType("Schubkurbel.Applikation")>
	Public Class Applikation
		Inherits LastObjekt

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
		''' Kurbelstummellänge [m] 
		'''  </summary>
		Public Property LängeKurbel As TechnischerWert
		''' <summary>
		''' Masse Kurbel [kg] 
		'''  </summary>
		Public Property MasseKurbel As TechnischerWert
		''' <summary>
		''' Massenträgheit Kurbel [kg*m^2]
		'''  </summary>
		Public Property MassenträgheitKurbel As TechnischerWert
		''' <summary>
		''' Schwerpunkt Kurbel [m]
		'''  </summary>
		Public Property SchwerpunktKurbel As TechnischerWertMitCheckstate
		''' <summary>
		''' Schubstangenlänge [m]
		'''  </summary>
		Public Property LängeSchubstange As TechnischerWert
		''' <summary>
		''' Masse Schubstange [kg]
		''' </summary>
		Public Property MasseSchubstange As TechnischerWert
		''' <summary>
		''' Massenträgheit Schubstange [kg*m^2]
		'''  </summary>
		Public Property MassenträgheitSchubstange As TechnischerWert
		''' <summary>
		''' Schwerpunkt Schubstange [m]
		'''  </summary>
		Public Property SchwerpunktSchubstange As TechnischerWertMitCheckstate
		''' <summary>
		''' Zylinderneigung [°]
		'''  </summary>
		Public Property Neigung As TechnischerWert
		''' <summary>
		''' Zylinderoffset [m]
		'''  </summary>
		Public Property Offset As TechnischerWert
		''' <summary>
		''' Wirkungsgrad [-]
		'''  </summary>
		Public Property Wirkungsgrad As TechnischerWert
		''' <summary>
		''' Reibung [-]
		'''  </summary>
		Public Property Reibung As TechnischerWert
		''' <summary>
		''' Torsionssteifigkeit [N*m/rad]
		'''  </summary>
		Public Property Torsionssteifigkeit As TechnischerWert
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf den ersten Getriebereibungsstrang [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystemMKJK As MassentraegheitsRechner.GesamtSystem
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf den zweiten Getriebereibungsstrang [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystemMSJS As MassentraegheitsRechner.GesamtSystem

		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_4.Regelstrecke.LastObjekte.Schubkurbel.Applikation)
		End Function

		''' <summary>
		''' As with the belt drive, the default comes after the base fill so it holds even if the
		''' base copy touched Torsionssteifigkeit. Every upgraded slider crank gets Wert 1000 with
		''' unit ID 2. Keep it in step with the belt drive default if both are meant to match.
		''' </summary>
		Public Overrides Sub FillFromPreviousVersion(previousVersion As Object)
			MyBase.FillFromPreviousVersion(previousVersion)
			Torsionssteifigkeit = New TechnischerWert With {.EinheitenID = 2, .Wert = 1000}
		End Sub

	End Class

	''' <summary>
	''' Bewegungsprofil des Schubkurbel.
	''' </summary>
	<XmlType("Schubkurbel.Bewegungsprofil")>
	Public Class Bewegungsprofil
		Inherits LastObjekt

		''' <summary>
		''' Unlike the other classes, this is an auto-property with an initializer. The value is
		''' fixed at construction and never changes. Being read-only, it is still not written by
		''' XmlSerializer.
		''' </summary>
		Public Overrides ReadOnly Property LastTyp As LastTyp = LastTyp.Bewegungsprofil

		''' <summary>
		''' These are enum-typed, so XmlSerializer stores the member names. Renaming a member of
		''' BewegungsTyp or SchubkurbelPosition stops existing files from deserializing.
		''' </summary>
		Public Property Bewegung As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.BewegungsTyp
		Public Property Position As NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.SchubkurbelPosition
		''' <summary>
		''' Startwinkel [rad] 
		'''  </summary>
		Public Property StartwinkelKurbel As TechnischerWert
		''' <summary>
		''' Startposition Last [m] 
		'''  </summary>
		Public Property StartpositionLast As TechnischerWert
		''' <summary>
		''' Minimale Position Schubstange [m] 
		'''  </summary>
		Public Property MinimalePosition As TechnischerWert
		''' <summary>
		''' Maximale Position Schubstange [m] 
		'''  </summary>
		Public Property MaximalePosition As TechnischerWert

		''' <summary>
		''' Bewegungsprofil adds no upgrade step. StartwinkelKurbel and the position limits get no
		''' default here and keep only what the base fill sets.
		''' </summary>
		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_4.Regelstrecke.LastObjekte.Schubkurbel.Bewegungsprofil)
		End Function
	End Class

	''' <summary>
	''' Parametersatz zur approximativen Berechnung.
	''' </summary>
	<XmlType("Schubkurbel.Last")>
	Public Class Last
		Inherits LastObjekt

		Public Overrides ReadOnly Property LastTyp As LastTyp
			Get
				Return LastTyp.Last
			End Get
		End Property

		''' <summary>
		''' Masse Last [kg] 
		'''  </summary>
		Public Property MasseLast As TechnischerWert
		''' <summary>
		''' Schubkraft [N] 
		'''  </summary>
		Public Property Schubkraft As TechnischerWert
		''' <summary>
		''' Massenträgheitsmoment des Gesamtsystems bezogen auf die Antriebswelle [kg*m^2]
		''' </summary>
		Public Property MassentraegheitGesamtsystem As MassentraegheitsRechner.GesamtSystem

		Public Overrides Function GetPreviousEntityType() As Type
			Return GetType(V4_4.Regelstrecke.LastObjekte.Schubkurbel.Last)
		End Function
	End Class

End Namespace
