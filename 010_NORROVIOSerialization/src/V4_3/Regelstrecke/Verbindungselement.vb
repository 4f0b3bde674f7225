' Abstract base for serialized connection elements. The four XmlInclude attributes let
' XmlSerializer write and read the concrete subclasses through this base type. ToDriveControl
' dispatches on the Typ that each subclass reports, casts Me to the matching subclass and builds
' the corresponding DriveControl element. Each TechnischerWert is converted with the measure of
' its field, and GetKalkWert then takes the calculation value. Typ and the actual subclass must
' agree; otherwise the DirectCast in the chosen helper throws InvalidCastException.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Regelstrecke.Last.LastTypen
Imports NORROVIO.DriveControl.Regelstrecke.Mission
Imports NORROVIO.DriveControl.Regelstrecke.Motor
Imports NORROVIO.DriveControl.Regelstrecke.Verbindungselemente
Imports NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen

Namespace V4_3.Regelstrecke

    ''' <summary>
    ''' Beinhaltet die Details eines Verbindungselementtypen (z.B. Riemenstufe).
    ''' </summary>
    ''' <remarks>
    ''' This class is an exact copy of V4_1.Verbindungselement.
    ''' </remarks>
    <XmlInclude(GetType(NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle)),
     XmlInclude(GetType(NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen.Wellenkupplung)),
     XmlInclude(GetType(NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen.Stirnradstufe)),
     XmlInclude(GetType(NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen.Riemenstufe))>
    Public MustInherit Class Verbindungselement
        Inherits UpgradableEntity

        ''' <summary>
        ''' Typ des Verbindungselement.
        ''' </summary>
        Public MustOverride ReadOnly Property Typ As VerbindungselementTyp

        ''' <summary>
        ''' Erzeugt eine Instanz des Typen aus "NORROVIO.DriveControl".
        ''' </summary>
        Public Function ToDriveControl() As NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            ' Zahnradstufe maps to the serialized Stirnradstufe class. Any Typ value outside these
            ' four cases throws UnhandledEnumValueException.
            Select Case Typ
                Case VerbindungselementTyp.DurchgehendeWelle
                    Return GetDurchgehendeWelle()
                Case VerbindungselementTyp.Wellenkupplung
                    Return GetWellenkupplung()
                Case VerbindungselementTyp.Zahnradstufe
                    Return GetStirnradstufe()
                Case VerbindungselementTyp.Riemenstufe
                    Return GetRiemenstufe()
                Case Else
                    Throw New PELNOVAN.Tools.UnhandledEnumValueException(Typ)
            End Select
        End Function

        ''' <summary>
        ''' MassenträgheitGesamtsystem and MassentraegheitGesamtsystem are two different properties.
        ''' The first becomes the number Jk, and the second is an optional object loaded through
        ''' InEntitaetLaden.
        ''' </summary>
        Private Function GetDurchgehendeWelle() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            Dim self = DirectCast(Me, NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle)
            Dim result As New DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle()
            ' These converted properties must be non-Nothing. The optional object below is guarded
            ' with ?. instead, so the result's property stays Nothing when it is absent.
            result.Jk = self.MassenträgheitGesamtsystem.ToDriveControl(DriveControl.Einheiten.Maß.Trägheit).GetKalkWert()
            result.C = self.Verdrehsteifigkeit.ToDriveControl(DriveControl.Einheiten.Maß.Drehsteifigkeit).GetKalkWert()
            result.MassentraegheitGesamtsystem = self.MassentraegheitGesamtsystem?.InEntitaetLaden()
            Return result
        End Function

        Private Function GetWellenkupplung() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            Dim self = DirectCast(Me, NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen.Wellenkupplung)
            Dim result As New DriveControl.Regelstrecke.Verbindungselemente.Wellenkupplung()
            result.Jk = self.MassenträgheitGesamtsystem.ToDriveControl(DriveControl.Einheiten.Maß.Trägheit).GetKalkWert()
            result.C = self.Verdrehsteifigkeit.ToDriveControl(DriveControl.Einheiten.Maß.Drehsteifigkeit).GetKalkWert()
            ' Same fields as the continuous shaft, plus the backlash S converted as
            ' Maß.Verdrehspiel.
            result.S = self.Verdrehspiel.ToDriveControl(DriveControl.Einheiten.Maß.Verdrehspiel).GetKalkWert()
            ' It is optional as in GetDurchgehendeWelle, so when the source object is missing the
            ' result property is left Nothing.
            result.MassentraegheitGesamtsystem = self.MassentraegheitGesamtsystem?.InEntitaetLaden()
            Return result
        End Function

        ''' <summary>
        ''' Fills DriveControl's Zahnradstufe from the serialized Stirnradstufe, matching the
        ''' Zahnradstufe case in ToDriveControl.
        ''' </summary>
        Private Function GetStirnradstufe() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            Dim self = DirectCast(Me, NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen.Stirnradstufe)
            Dim result As New DriveControl.Regelstrecke.Verbindungselemente.Zahnradstufe()
            result.d01 = self.TeilkreisZahnrad1.ToDriveControl(DriveControl.Einheiten.Maß.Länge).GetKalkWert()
            result.d02 = self.TeilkreisZahnrad2.ToDriveControl(DriveControl.Einheiten.Maß.Länge).GetKalkWert()
            result.J1 = self.MassenträgheitZahnrad1.ToDriveControl(DriveControl.Einheiten.Maß.Trägheit).GetKalkWert()
            result.J2 = self.MassenträgheitZahnrad2.ToDriveControl(DriveControl.Einheiten.Maß.Trägheit).GetKalkWert()
            result.c2 = self.Torsionssteifigkeit.ToDriveControl(DriveControl.Einheiten.Maß.Drehsteifigkeit).GetKalkWert()
            ' The helix angle is the only value here resolved as Maß.Winkel.
            result.Beta = self.SchrägungswinkelVerzahnung.ToDriveControl(DriveControl.Einheiten.Maß.Winkel).GetKalkWert()
            result.Tr = self.Reibmoment.ToDriveControl(DriveControl.Einheiten.Maß.Drehmoment).GetKalkWert()
            ' The efficiency does not go through GetKalkWert. It is explicitly converted to
            ' WirkungsgradProzent and its Wert taken, so ni is in percent whatever unit was
            ' stored.
            result.ni = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(self.Wirkungsgrad.ToDriveControl(DriveControl.Einheiten.Maß.Wirkungsgrad), DriveControl.Einheiten.Einheitensystem.Instance.WirkungsgradProzent, DriveControl.Einheiten.Maß.Wirkungsgrad).Wert
            result.s2 = self.Verdrehspiel.ToDriveControl(DriveControl.Einheiten.Maß.Verdrehspiel).GetKalkWert()
            result.X2 = self.AxialerLastangriffspunkt.ToDriveControl(DriveControl.Einheiten.Maß.Länge).GetKalkWert()
            ' Both inertia objects are optional and are loaded independently; either one may end
            ' up Nothing.
            result.MassentraegheitGesamtsystemJM3 = self.MassentraegheitGesamtsystemJM3?.InEntitaetLaden()
            result.MassentraegheitGesamtsystemJM4 = self.MassentraegheitGesamtsystemJM4?.InEntitaetLaden()
            Return result
        End Function

        ''' <summary>
        ''' Uses the same field set as the spur stage, without Beta. It adds the belt values
        ''' InputFvMode, Fv and FT.
        ''' </summary>
        Private Function GetRiemenstufe() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            Dim self = DirectCast(Me, NORROVIO.Serialization.V4_3.Regelstrecke.VerbindungselementTypen.Riemenstufe)
            Dim result As New DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe()
            result.d01 = self.TeilkreisRiemenrad1.ToDriveControl(DriveControl.Einheiten.Maß.Länge).GetKalkWert()
            result.d02 = self.TeilkreisRiemenrad2.ToDriveControl(DriveControl.Einheiten.Maß.Länge).GetKalkWert()
            result.J1 = self.MassenträgheitRiemenrad1.ToDriveControl(DriveControl.Einheiten.Maß.Trägheit).GetKalkWert()
            result.J2 = self.MassenträgheitRiemenrad2.ToDriveControl(DriveControl.Einheiten.Maß.Trägheit).GetKalkWert()
            result.c2 = self.Torsionssteifigkeit.ToDriveControl(DriveControl.Einheiten.Maß.Drehsteifigkeit).GetKalkWert()
            ' The selection value is copied as it is, with no unit conversion, unlike every other
            ' field in this method.
            result.InputFvMode = self.WellenbelastungsAuswahl
            ' Fv and FT are both resolved as Maß.Kraft before their calculation values are taken.
            result.Fv = self.Wellenbelastung.ToDriveControl(DriveControl.Einheiten.Maß.Kraft).GetKalkWert()
            result.FT = self.Trumkraft.ToDriveControl(DriveControl.Einheiten.Maß.Kraft).GetKalkWert()
            result.Tr = self.Reibmoment.ToDriveControl(DriveControl.Einheiten.Maß.Drehmoment).GetKalkWert()
            ' As in GetStirnradstufe, the efficiency is forced into percent rather than taken as a
            ' calculation value.
            result.ni = DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(self.Wirkungsgrad.ToDriveControl(DriveControl.Einheiten.Maß.Wirkungsgrad), DriveControl.Einheiten.Einheitensystem.Instance.WirkungsgradProzent, DriveControl.Einheiten.Maß.Wirkungsgrad).Wert
            result.s2 = self.Verdrehspiel.ToDriveControl(DriveControl.Einheiten.Maß.Verdrehspiel).GetKalkWert()
            result.X2 = self.AxialerLastangriffspunkt.ToDriveControl(DriveControl.Einheiten.Maß.Länge).GetKalkWert()
            result.MassentraegheitGesamtsystemJM3 = self.MassentraegheitGesamtsystemJM3?.InEntitaetLaden()
            result.MassentraegheitGesamtsystemJM4 = self.MassentraegheitGesamtsystemJM4?.InEntitaetLaden()
            Return result
        End Function

    End Class
End Namespace
