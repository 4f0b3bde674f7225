' Abstract serialized connection element whose four concrete forms are turned into the matching
' DriveControl objects. ToDriveControl dispatches on Typ to one private builder per form. Each
' builder casts Me to the expected subclass, converts most stored values into bare numbers in
' calculation units, and carries total-system inertia objects over through InEntitaetLaden. The
' XmlInclude attributes let the serializer write and read the subclasses where only this base type
' is declared.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.Serialization.V5.Regelstrecke.VerbindungselementTypen

Namespace V5.Regelstrecke
<XmlInclude(GetType(VerbindungselementTypen.DurchgehendeWelle))>
<XmlInclude(GetType(VerbindungselementTypen.Wellenkupplung))>
<XmlInclude(GetType(VerbindungselementTypen.Stirnradstufe))>
<XmlInclude(GetType(VerbindungselementTypen.Riemenstufe))>
Public MustInherit Class Verbindungselement
	Inherits UpgradableEntity

	''' <summary>
	''' Each subclass must report the Typ whose builder casts to that subclass; a mismatch makes
	''' DirectCast throw.
	''' </summary>
	Public MustOverride ReadOnly Property Typ As VerbindungselementTyp

	Public Function ToDriveControl() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
		Select Case Typ
			Case VerbindungselementTyp.DurchgehendeWelle
				Return GetDurchgehendeWelle()
			Case VerbindungselementTyp.Wellenkupplung
				Return GetWellenkupplung()
			' Zahnradstufe maps to the Stirnradstufe subclass, whose builder produces a
			' DriveControl Zahnradstufe.
			Case VerbindungselementTyp.Zahnradstufe
				Return GetStirnradstufe()
			Case VerbindungselementTyp.Riemenstufe
				Return GetRiemenstufe()
			' A Typ value with no builder raises an exception instead of returning Nothing.
			Case Else
				Throw New PELNOVAN.Tools.UnhandledEnumValueException(Typ)
		End Select
	End Function

	Private Function GetDurchgehendeWelle() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
		Dim dWelle = DirectCast(Me, DurchgehendeWelle)
		Dim dcDurchgehendeWelle = New DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle()
		dcDurchgehendeWelle.Jk = dWelle.MassenträgheitGesamtsystem.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert
		dcDurchgehendeWelle.C = dWelle.Verdrehsteifigkeit.ToDriveControl(Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert
		' Two similarly named properties are read here. MassenträgheitGesamtsystem must be set and
		' feeds Jk. MassentraegheitGesamtsystem may be Nothing, and then the DriveControl property
		' is left Nothing.
		dcDurchgehendeWelle.MassentraegheitGesamtsystem = dWelle.MassentraegheitGesamtsystem?.InEntitaetLaden()

		Return dcDurchgehendeWelle
	End Function

	Private Function GetWellenkupplung() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
		Dim kupplung = DirectCast(Me, Wellenkupplung)
		Dim dcWellenkupplung = New DriveControl.Regelstrecke.Verbindungselemente.Wellenkupplung()
		dcWellenkupplung.Jk = kupplung.MassenträgheitGesamtsystem.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert
		dcWellenkupplung.C = kupplung.Verdrehsteifigkeit.ToDriveControl(Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert
		' Only the coupling carries a backlash value; GetDurchgehendeWelle sets no S.
		dcWellenkupplung.S = kupplung.Verdrehspiel.ToDriveControl(Einheiten.Maß.Verdrehspiel).ToKalkWert().Wert
		dcWellenkupplung.MassentraegheitGesamtsystem = kupplung.MassentraegheitGesamtsystem?.InEntitaetLaden()

		Return dcWellenkupplung
	End Function

	Private Function GetStirnradstufe() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
		Dim zRadStufe = DirectCast(Me, Stirnradstufe)
		Dim dcZahnradstufe = New DriveControl.Regelstrecke.Verbindungselemente.Zahnradstufe()
		dcZahnradstufe.d01 = zRadStufe.TeilkreisZahnrad1.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert
		dcZahnradstufe.d02 = zRadStufe.TeilkreisZahnrad2.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert
		dcZahnradstufe.J1 = zRadStufe.MassenträgheitZahnrad1.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert
		dcZahnradstufe.J2 = zRadStufe.MassenträgheitZahnrad2.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert
		dcZahnradstufe.c2 = zRadStufe.Torsionssteifigkeit.ToDriveControl(Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert
		dcZahnradstufe.Beta = zRadStufe.SchrägungswinkelVerzahnung.ToDriveControl(Einheiten.Maß.Winkel).ToKalkWert().Wert
		dcZahnradstufe.Tr = zRadStufe.Reibmoment.ToDriveControl(Einheiten.Maß.Drehmoment).ToKalkWert().Wert
		' Efficiency is the one value not taken through ToKalkWert. It is converted explicitly
		' into the percent efficiency unit, so ni holds the percentage form.
		dcZahnradstufe.ni = Einheiten.Einheitensystem.Instance.Umrechnen(zRadStufe.Wirkungsgrad.ToDriveControl(Einheiten.Maß.Wirkungsgrad),
			Einheiten.Einheitensystem.Instance.WirkungsgradProzent, Einheiten.Maß.Wirkungsgrad).Wert
		dcZahnradstufe.s2 = zRadStufe.Verdrehspiel.ToDriveControl(Einheiten.Maß.Verdrehspiel).ToKalkWert().Wert
		dcZahnradstufe.X2 = zRadStufe.AxialerLastangriffspunkt.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert
		' JM3 and JM4 may each be Nothing on their own, and a missing one stays Nothing on the
		' DriveControl side.
		dcZahnradstufe.MassentraegheitGesamtsystemJM3 = zRadStufe.MassentraegheitGesamtsystemJM3?.InEntitaetLaden()
		dcZahnradstufe.MassentraegheitGesamtsystemJM4 = zRadStufe.MassentraegheitGesamtsystemJM4?.InEntitaetLaden()
		Return dcZahnradstufe
	End Function

	Private Function GetRiemenstufe() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
		Dim stufe = DirectCast(Me, Riemenstufe)
		Dim dcRiemenStufe = New DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe()
		dcRiemenStufe.d01 = stufe.TeilkreisRiemenrad1.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert
		dcRiemenStufe.d02 = stufe.TeilkreisRiemenrad2.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert
		dcRiemenStufe.J1 = stufe.MassenträgheitRiemenrad1.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert
		dcRiemenStufe.J2 = stufe.MassenträgheitRiemenrad2.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert
		dcRiemenStufe.c2 = stufe.Torsionssteifigkeit.ToDriveControl(Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert
		' The mode is copied as it is, and both Fv and FT are converted whatever it says, so both
		' stored values must exist.
		dcRiemenStufe.InputFvMode = stufe.WellenbelastungsAuswahl
		dcRiemenStufe.Fv = stufe.Wellenbelastung.ToDriveControl(Einheiten.Maß.Kraft).ToKalkWert().Wert
		dcRiemenStufe.FT = stufe.Trumkraft.ToDriveControl(Einheiten.Maß.Kraft).ToKalkWert().Wert
		dcRiemenStufe.Tr = stufe.Reibmoment.ToDriveControl(Einheiten.Maß.Drehmoment).ToKalkWert().Wert
		' Uses the same explicit percent conversion as GetStirnradstufe.
		dcRiemenStufe.ni = Einheiten.Einheitensystem.Instance.Umrechnen(stufe.Wirkungsgrad.ToDriveControl(Einheiten.Maß.Wirkungsgrad),
			Einheiten.Einheitensystem.Instance.WirkungsgradProzent, Einheiten.Maß.Wirkungsgrad).Wert
		dcRiemenStufe.s2 = stufe.Verdrehspiel.ToDriveControl(Einheiten.Maß.Verdrehspiel).ToKalkWert().Wert
		dcRiemenStufe.X2 = stufe.AxialerLastangriffspunkt.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert
		dcRiemenStufe.MassentraegheitGesamtsystemJM3 = stufe.MassentraegheitGesamtsystemJM3?.InEntitaetLaden()
		dcRiemenStufe.MassentraegheitGesamtsystemJM4 = stufe.MassentraegheitGesamtsystemJM4?.InEntitaetLaden()
		Return dcRiemenStufe
	End Function

End Class
End Namespace
