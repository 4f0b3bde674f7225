' Converts a serialized V4_4 connecting element into its DriveControl counterpart. ToDriveControl
' branches on the Typ fixed by each subclass. A private builder per kind then casts Me to that
' subclass, creates the matching DC object and fills it field by field. Scalar quantities pass
' through ToDriveControl with a Maß, then ToKalkWert, and only the bare Wert is kept.
' Inertia-calculator objects are loaded with InEntitaetLaden only when they are present.
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke
Imports PELNOVAN.Tools
Imports DC = NORROVIO.DriveControl.Regelstrecke.Verbindungselemente

Namespace V4_4.Regelstrecke
	''' <summary>
	''' XmlSerializer only reads and writes these derived types through a property typed as this
	''' base class when they are listed here, so a new subclass needs its own XmlInclude.
	''' </summary>
	<Xml.Serialization.XmlInclude(GetType(VerbindungselementTypen.DurchgehendeWelle))>
	<Xml.Serialization.XmlInclude(GetType(VerbindungselementTypen.Wellenkupplung))>
	<Xml.Serialization.XmlInclude(GetType(VerbindungselementTypen.Stirnradstufe))>
	<Xml.Serialization.XmlInclude(GetType(VerbindungselementTypen.Riemenstufe))>
	Public MustInherit Class Verbindungselement
		Inherits UpgradableEntity

		''' <summary>
		''' Each subclass fixes this to one value. ToDriveControl relies on that value matching the
		''' concrete class, because the chosen builder casts Me to that class and the cast throws
		''' otherwise.
		''' </summary>
		Public MustOverride ReadOnly Property Typ As VerbindungselementTyp

		Public Function ToDriveControl() As DC.Verbindungselement
			Select Case Typ
				Case VerbindungselementTyp.DurchgehendeWelle
					Return GetDurchgehendeWelle()
				Case VerbindungselementTyp.Wellenkupplung
					Return GetWellenkupplung()
				' The Zahnradstufe value belongs to the Stirnradstufe class and produces a
				' DC.Zahnradstufe.
				Case VerbindungselementTyp.Zahnradstufe
					Return GetStirnradstufe()
				Case VerbindungselementTyp.Riemenstufe
					Return GetRiemenstufe()
				Case Else
					' Reached for any enum value without a builder, so a new VerbindungselementTyp
					' needs a case here.
					Throw New UnhandledEnumValueException(Typ)
			End Select
		End Function

		Private Function GetDurchgehendeWelle() As DC.Verbindungselement
			Dim lVerbindungselement = CType(Me, VerbindungselementTypen.DurchgehendeWelle)
			Dim lVerbindungselementDc = New DC.DurchgehendeWelle()
			' Jk reads the TechnischerWert spelled with ä. The MassentraegheitGesamtsystem spelled
			' with ae, two lines down, is a separate property holding the calculator object.
			lVerbindungselementDc.Jk = lVerbindungselement.MassenträgheitGesamtsystem.ToDriveControl(Maß.Trägheit).ToKalkWert().Wert
			lVerbindungselementDc.C = lVerbindungselement.Verdrehsteifigkeit.ToDriveControl(Maß.Drehsteifigkeit).ToKalkWert().Wert
			' The null-conditional call leaves the DC property Nothing when no calculator object
			' was serialized.
			lVerbindungselementDc.MassentraegheitGesamtsystem = lVerbindungselement.MassentraegheitGesamtsystem?.InEntitaetLaden()
			Return lVerbindungselementDc
		End Function

		Private Function GetWellenkupplung() As DC.Verbindungselement
			Dim lVerbindungselement = CType(Me, VerbindungselementTypen.Wellenkupplung)
			Dim lVerbindungselementDc = New DC.Wellenkupplung()
			lVerbindungselementDc.Jk = lVerbindungselement.MassenträgheitGesamtsystem.ToDriveControl(Maß.Trägheit).ToKalkWert().Wert
			lVerbindungselementDc.C = lVerbindungselement.Verdrehsteifigkeit.ToDriveControl(Maß.Drehsteifigkeit).ToKalkWert().Wert
			' Only the coupling adds backlash S on top of the fields it shares with the continuous
			' shaft.
			lVerbindungselementDc.S = lVerbindungselement.Verdrehspiel.ToDriveControl(Maß.Verdrehspiel).ToKalkWert().Wert
			lVerbindungselementDc.MassentraegheitGesamtsystem = lVerbindungselement.MassentraegheitGesamtsystem?.InEntitaetLaden()
			Return lVerbindungselementDc
		End Function

		Private Function GetStirnradstufe() As DC.Verbindungselement
			Dim lVerbindungselement = CType(Me, VerbindungselementTypen.Stirnradstufe)
			Dim lVerbindungselementDc = New DC.Zahnradstufe()
			lVerbindungselementDc.d01 = lVerbindungselement.TeilkreisZahnrad1.ToDriveControl(Maß.Länge).ToKalkWert().Wert
			lVerbindungselementDc.d02 = lVerbindungselement.TeilkreisZahnrad2.ToDriveControl(Maß.Länge).ToKalkWert().Wert
			lVerbindungselementDc.J1 = lVerbindungselement.MassenträgheitZahnrad1.ToDriveControl(Maß.Trägheit).ToKalkWert().Wert
			lVerbindungselementDc.J2 = lVerbindungselement.MassenträgheitZahnrad2.ToDriveControl(Maß.Trägheit).ToKalkWert().Wert
			lVerbindungselementDc.c2 = lVerbindungselement.Torsionssteifigkeit.ToDriveControl(Maß.Drehsteifigkeit).ToKalkWert().Wert
			lVerbindungselementDc.Beta = lVerbindungselement.SchrägungswinkelVerzahnung.ToDriveControl(Maß.Winkel).ToKalkWert().Wert
			lVerbindungselementDc.Tr = lVerbindungselement.Reibmoment.ToDriveControl(Maß.Drehmoment).ToKalkWert().Wert
			' Efficiency skips ToKalkWert. It is converted with Umrechnen into the
			' WirkungsgradProzent unit, so ni holds the value in that unit rather than a
			' ToKalkWert result.
			lVerbindungselementDc.ni = Einheitensystem.Instance.Umrechnen(lVerbindungselement.Wirkungsgrad.ToDriveControl(Maß.Wirkungsgrad), Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad).Wert
			lVerbindungselementDc.s2 = lVerbindungselement.Verdrehspiel.ToDriveControl(Maß.Verdrehspiel).ToKalkWert().Wert
			lVerbindungselementDc.X2 = lVerbindungselement.AxialerLastangriffspunkt.ToDriveControl(Maß.Länge).ToKalkWert().Wert
			' JM3 and JM4 are two independent calculator objects, and each is left Nothing when
			' absent.
			lVerbindungselementDc.MassentraegheitGesamtsystemJM3 = lVerbindungselement.MassentraegheitGesamtsystemJM3?.InEntitaetLaden()
			lVerbindungselementDc.MassentraegheitGesamtsystemJM4 = lVerbindungselement.MassentraegheitGesamtsystemJM4?.InEntitaetLaden()
			Return lVerbindungselementDc
		End Function

		''' <summary>
		''' Follows the same pattern as GetStirnradstufe, but has no helix angle and adds the
		''' shaft-load inputs.
		''' </summary>
		Private Function GetRiemenstufe() As DC.Verbindungselement
			Dim lVerbindungselement = CType(Me, VerbindungselementTypen.Riemenstufe)
			Dim lVerbindungselementDc = New DC.Riemenstufe()
			lVerbindungselementDc.d01 = lVerbindungselement.TeilkreisRiemenrad1.ToDriveControl(Maß.Länge).ToKalkWert().Wert
			lVerbindungselementDc.d02 = lVerbindungselement.TeilkreisRiemenrad2.ToDriveControl(Maß.Länge).ToKalkWert().Wert
			lVerbindungselementDc.J1 = lVerbindungselement.MassenträgheitRiemenrad1.ToDriveControl(Maß.Trägheit).ToKalkWert().Wert
			lVerbindungselementDc.J2 = lVerbindungselement.MassenträgheitRiemenrad2.ToDriveControl(Maß.Trägheit).ToKalkWert().Wert
			lVerbindungselementDc.c2 = lVerbindungselement.Torsionssteifigkeit.ToDriveControl(Maß.Drehsteifigkeit).ToKalkWert().Wert
			' The Boolean is passed on unchanged as InputFvMode, and both Fv and FT are converted
			' whatever its value.
			lVerbindungselementDc.InputFvMode = lVerbindungselement.WellenbelastungsAuswahl
			lVerbindungselementDc.Fv = lVerbindungselement.Wellenbelastung.ToDriveControl(Maß.Kraft).ToKalkWert().Wert
			lVerbindungselementDc.FT = lVerbindungselement.Trumkraft.ToDriveControl(Maß.Kraft).ToKalkWert().Wert
			lVerbindungselementDc.Tr = lVerbindungselement.Reibmoment.ToDriveControl(Maß.Drehmoment).ToKalkWert().Wert
			lVerbindungselementDc.ni = Einheitensystem.Instance.Umrechnen(lVerbindungselement.Wirkungsgrad.ToDriveControl(Maß.Wirkungsgrad), Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad).Wert
			lVerbindungselementDc.s2 = lVerbindungselement.Verdrehspiel.ToDriveControl(Maß.Verdrehspiel).ToKalkWert().Wert
			lVerbindungselementDc.X2 = lVerbindungselement.AxialerLastangriffspunkt.ToDriveControl(Maß.Länge).ToKalkWert().Wert
			lVerbindungselementDc.MassentraegheitGesamtsystemJM3 = lVerbindungselement.MassentraegheitGesamtsystemJM3?.InEntitaetLaden()
			lVerbindungselementDc.MassentraegheitGesamtsystemJM4 = lVerbindungselement.MassentraegheitGesamtsystemJM4?.InEntitaetLaden()
			Return lVerbindungselementDc
		End Function


	End Class
End Namespace
