' Base class for the connection element types of this serialized form, and the converter to their
' DriveControl counterparts. Each subclass reports its kind through Typ. ToDriveControl switches
' on that value and calls one builder. The builder casts Me to the matching subclass, converts
' every stored value into a bare number for the model and attaches the optional GesamtSystem
' objects. Typ and the runtime class must agree, because the cast is chosen from Typ alone.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Namespace V4_2.Regelstrecke

    ''' <summary>
    ''' XmlSerializer needs each concrete subclass listed here to write and read a property typed as
    ''' this abstract class, such as the two in Verbindungselemente. A new subclass left out of this
    ''' list fails to serialize.
    ''' </summary>
    <XmlInclude(GetType(VerbindungselementTypen.DurchgehendeWelle))>
    <XmlInclude(GetType(VerbindungselementTypen.Wellenkupplung))>
    <XmlInclude(GetType(VerbindungselementTypen.Stirnradstufe))>
    <XmlInclude(GetType(VerbindungselementTypen.Riemenstufe))>
    Public MustInherit Class Verbindungselement
        Inherits UpgradableEntity

        ''' <summary>
        ''' Selects the builder in ToDriveControl. Each subclass returns a fixed value.
        ''' </summary>
        Public MustOverride ReadOnly Property Typ As VerbindungselementTyp

        Protected Sub New()
        End Sub

        ''' <summary>
        ''' The enum value Zahnradstufe maps to the Stirnradstufe builder and to the model's
        ''' Zahnradstufe. Any value without a case, including a newly added enum member, throws
        ''' UnhandledEnumValueException.
        ''' </summary>
        Public Function ToDriveControl() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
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

        ' Durchgehende Welle
        Private Function GetDurchgehendeWelle() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            ' Throws InvalidCastException if another class reports DurchgehendeWelle as its Typ.
            Dim welle = CType(Me, VerbindungselementTypen.DurchgehendeWelle)
            ' The TechnischerWert property spelled with an umlaut feeds Jk. The GesamtSystem
            ' property spelled with ae is handled separately below.
            Dim tra As New DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle() With {
                                      .Jk = welle.MassenträgheitGesamtsystem.ToDriveControl(Maß.Trägheit).ToKalkWert.Wert,
                                      .C = welle.Verdrehsteifigkeit.ToDriveControl(Maß.Drehsteifigkeit).ToKalkWert.Wert
                                  }
            ' The null-conditional call leaves the model property Nothing when no GesamtSystem was
            ' stored, instead of throwing.
            tra.MassentraegheitGesamtsystem = welle.MassentraegheitGesamtsystem?.InEntitaetLaden()
            Return tra
        End Function


        ' Wellenkupplung
        Private Function GetWellenkupplung() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            ' Throws InvalidCastException when Typ and class disagree, as in GetDurchgehendeWelle.
            Dim kupplung = CType(Me, VerbindungselementTypen.Wellenkupplung)
            ' Same as the shaft case, plus the backlash S, which is resolved under
            ' Maß.Verdrehspiel.
            Dim tra As New DriveControl.Regelstrecke.Verbindungselemente.Wellenkupplung() With {
                                     .Jk = kupplung.MassenträgheitGesamtsystem.ToDriveControl(Maß.Trägheit).ToKalkWert.Wert,
                                     .C = kupplung.Verdrehsteifigkeit.ToDriveControl(Maß.Drehsteifigkeit).ToKalkWert.Wert,
                                     .S = kupplung.Verdrehspiel.ToDriveControl(Maß.Verdrehspiel).ToKalkWert.Wert
                                 }
            tra.MassentraegheitGesamtsystem = kupplung.MassentraegheitGesamtsystem?.InEntitaetLaden()
            Return tra
        End Function

        'Stirnradstufe
        Private Function GetStirnradstufe() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            ' Reached for the enum value Zahnradstufe. The cast requires the runtime class to be
            ' Stirnradstufe.
            Dim stufe = CType(Me, VerbindungselementTypen.Stirnradstufe)
            ' Every value except ni goes through ToKalkWert after the unit lookup. ni is instead
            ' converted explicitly into the percent efficiency unit, so a stored 95 percent
            ' reaches the model as 95 whatever unit it was saved in.
            Dim zahnrad As New DriveControl.Regelstrecke.Verbindungselemente.Zahnradstufe() With {
                                      .d01 = stufe.TeilkreisZahnrad1.ToDriveControl(Maß.Länge).ToKalkWert.Wert,
                                     .d02 = stufe.TeilkreisZahnrad2.ToDriveControl(Maß.Länge).ToKalkWert.Wert,
                                     .J1 = stufe.MassenträgheitZahnrad1.ToDriveControl(Maß.Trägheit).ToKalkWert.Wert,
                                     .J2 = stufe.MassenträgheitZahnrad2.ToDriveControl(Maß.Trägheit).ToKalkWert.Wert,
                                     .c2 = stufe.Torsionssteifigkeit.ToDriveControl(Maß.Drehsteifigkeit).ToKalkWert.Wert,
                                     .Beta = stufe.SchrägungswinkelVerzahnung.ToDriveControl(Maß.Winkel).ToKalkWert.Wert,
                                     .Tr = stufe.Reibmoment.ToDriveControl(Maß.Drehmoment).ToKalkWert.Wert,
                                     .ni = Einheitensystem.Instance.Umrechnen(stufe.Wirkungsgrad.ToDriveControl(Maß.Wirkungsgrad), Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad).Wert,
                                     .s2 = stufe.Verdrehspiel.ToDriveControl(Maß.Verdrehspiel).ToKalkWert.Wert,
                                     .X2 = stufe.AxialerLastangriffspunkt.ToDriveControl(Maß.Länge).ToKalkWert.Wert
                                  }
            ' JM3 and JM4 are optional independently of each other, so either one may end up
            ' Nothing.
            zahnrad.MassentraegheitGesamtsystemJM3 = stufe.MassentraegheitGesamtsystemJM3?.InEntitaetLaden()
            zahnrad.MassentraegheitGesamtsystemJM4 = stufe.MassentraegheitGesamtsystemJM4?.InEntitaetLaden()
            Return zahnrad
        End Function

        ' Riemenstufe

        Private Function GetRiemenstufe() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            Dim stufe = CType(Me, VerbindungselementTypen.Riemenstufe)
            ' InputFvMode is copied as it is. Fv and FT are both converted regardless of that
            ' mode, so both force values must be present. ni follows the same percent conversion
            ' as in GetStirnradstufe.
            Dim riemen As New DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe() With {
                                                                  .d01 = stufe.TeilkreisRiemenrad1.ToDriveControl(Maß.Länge).ToKalkWert.Wert,
                                                                  .d02 = stufe.TeilkreisRiemenrad2.ToDriveControl(Maß.Länge).ToKalkWert.Wert,
                                                                  .J1 = stufe.MassenträgheitRiemenrad1.ToDriveControl(Maß.Trägheit).ToKalkWert.Wert,
                                                                  .J2 = stufe.MassenträgheitRiemenrad2.ToDriveControl(Maß.Trägheit).ToKalkWert.Wert,
                                                                  .c2 = stufe.Torsionssteifigkeit.ToDriveControl(Maß.Drehsteifigkeit).ToKalkWert.Wert,
                                                                  .InputFvMode = stufe.WellenbelastungsAuswahl,
                                                                  .Fv = stufe.Wellenbelastung.ToDriveControl(Maß.Kraft).ToKalkWert.Wert,
                                                                  .FT = stufe.Trumkraft.ToDriveControl(Maß.Kraft).ToKalkWert.Wert,
                                                                  .Tr = stufe.Reibmoment.ToDriveControl(Maß.Drehmoment).ToKalkWert.Wert,
                                                                  .ni = Einheitensystem.Instance.Umrechnen(stufe.Wirkungsgrad.ToDriveControl(Maß.Wirkungsgrad), Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad).Wert,
                                                                  .s2 = stufe.Verdrehspiel.ToDriveControl(Maß.Verdrehspiel).ToKalkWert.Wert,
                                                                  .X2 = stufe.AxialerLastangriffspunkt.ToDriveControl(Maß.Länge).ToKalkWert.Wert
                                                              }
            ' The null-conditional calls behave as in GetStirnradstufe, so a missing GesamtSystem
            ' becomes Nothing on the model.
            riemen.MassentraegheitGesamtsystemJM3 = stufe.MassentraegheitGesamtsystemJM3?.InEntitaetLaden()
            riemen.MassentraegheitGesamtsystemJM4 = stufe.MassentraegheitGesamtsystemJM4?.InEntitaetLaden()
            Return riemen
        End Function

    End Class
End Namespace
