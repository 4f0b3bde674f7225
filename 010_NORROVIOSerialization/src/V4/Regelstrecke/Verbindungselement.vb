' Serializable base for the coupling elements that link motor, gearbox and load. Each concrete
' type reports itself through Typ, and both conversions switch on that value, cast Me to the
' matching type and build the counterpart. ToV4_1 copies every value with its stored unit id.
' ToDriveControl instead resolves each value under a fixed measure, runs it through ToKalkWert and
' hands plain Doubles to the domain elements. A Typ without a branch raises
' UnhandledEnumValueException on both paths, so a new element type needs a branch in each Select
' Case and an XmlInclude entry.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.DriveControl.Regelstrecke

Namespace V4.Regelstrecke
''' <summary>
''' XmlSerializer handles subclasses of a base-typed property only when they are announced here, and
''' an unlisted subtype fails at serialization.
''' </summary>
<XmlInclude(GetType(VerbindungselementTypen.DurchgehendeWelle))>
<XmlInclude(GetType(VerbindungselementTypen.Wellenkupplung))>
<XmlInclude(GetType(VerbindungselementTypen.Stirnradstufe))>
<XmlInclude(GetType(VerbindungselementTypen.Riemenstufe))>
Public MustInherit Class Verbindungselement

    Protected Sub New()
    End Sub

    ''' <summary>
    ''' Must agree with the runtime type, because the Select Case branches cast Me by this value and
    ''' a mismatch ends in an InvalidCastException.
    ''' </summary>
    Public MustOverride ReadOnly Property Typ As VerbindungselementTyp

    ''' <summary>
    ''' Builds the V4_1 counterpart of the concrete type without any unit conversion, so values stay
    ''' in whatever units the file named.
    ''' </summary>
    Public Function ToV4_1() As Serialization.V4_1.Regelstrecke.Verbindungselement
        Select Case Me.Typ
            Case VerbindungselementTyp.DurchgehendeWelle
                Dim v As V4.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle = Me
                ' Only inertia and torsional stiffness are carried, and each keeps its stored unit
                ' id.
                Return New V4_1.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle With {.MassenträgheitGesamtsystem = v.MassenträgheitGesamtsystem.ToV4_1, .Verdrehsteifigkeit = v.Verdrehsteifigkeit.ToV4_1}
            Case VerbindungselementTyp.Wellenkupplung
                Dim v As V4.Regelstrecke.VerbindungselementTypen.Wellenkupplung = Me
                ' A shaft coupling adds backlash to the inertia and stiffness of the continuous
                ' shaft.
                Return New V4_1.Regelstrecke.VerbindungselementTypen.Wellenkupplung With {.MassenträgheitGesamtsystem = v.MassenträgheitGesamtsystem.ToV4_1, .Verdrehsteifigkeit = v.Verdrehsteifigkeit.ToV4_1, .Verdrehspiel = v.Verdrehspiel.ToV4_1}
            ' The enum value Zahnradstufe is served by the Stirnradstufe class on both sides.
            Case VerbindungselementTyp.Zahnradstufe
                Dim v As V4.Regelstrecke.VerbindungselementTypen.Stirnradstufe = Me
                Return New V4_1.Regelstrecke.VerbindungselementTypen.Stirnradstufe With {
                    .TeilkreisZahnrad1 = v.TeilkreisZahnrad1.ToV4_1(),
                    .TeilkreisZahnrad2 = v.TeilkreisZahnrad2.ToV4_1(),
                    .MassenträgheitZahnrad1 = v.MassenträgheitZahnrad1.ToV4_1(),
                    .MassenträgheitZahnrad2 = v.MassenträgheitZahnrad2.ToV4_1(),
                    .Torsionssteifigkeit = v.Torsionssteifigkeit.ToV4_1(),
                    .SchrägungswinkelVerzahnung = v.SchrägungswinkelVerzahnung.ToV4_1(),
                    .Reibmoment = v.Reibmoment.ToV4_1(),
                    .Wirkungsgrad = v.Wirkungsgrad.ToV4_1(),
                    .Verdrehspiel = v.Verdrehspiel.ToV4_1(),
                    .AxialerLastangriffspunkt = v.AxialerLastangriffspunkt.ToV4_1()
                }
            Case VerbindungselementTyp.Riemenstufe
                Dim v As V4.Regelstrecke.VerbindungselementTypen.Riemenstufe = Me
                ' WellenbelastungsAuswahl is a plain value and is copied as is, while every other
                ' member goes through ToV4_1 and keeps its unit id.
                Return New V4_1.Regelstrecke.VerbindungselementTypen.Riemenstufe With {
                    .TeilkreisRiemenrad1 = v.TeilkreisRiemenrad1.ToV4_1(),
                    .TeilkreisRiemenrad2 = v.TeilkreisRiemenrad2.ToV4_1(),
                    .MassenträgheitRiemenrad1 = v.MassenträgheitRiemenrad1.ToV4_1(),
                    .MassenträgheitRiemenrad2 = v.MassenträgheitRiemenrad2.ToV4_1(),
                    .Torsionssteifigkeit = v.Torsionssteifigkeit.ToV4_1(),
                    .WellenbelastungsAuswahl = v.WellenbelastungsAuswahl,
                    .Wellenbelastung = v.Wellenbelastung.ToV4_1(),
                    .Trumkraft = v.Trumkraft.ToV4_1(),
                    .Reibmoment = v.Reibmoment.ToV4_1(),
                    .Wirkungsgrad = v.Wirkungsgrad.ToV4_1(),
                    .Verdrehspiel = v.Verdrehspiel.ToV4_1(),
                    .AxialerLastangriffspunkt = v.AxialerLastangriffspunkt.ToV4_1()
                }
            Case Else
                ' Reached for a Typ that has no branch, for instance a new enum value added
                ' without a conversion.
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.Typ)
        End Select

    End Function

    ''' <summary>
    ''' Dispatches on Typ to one builder per element type, and each builder reads its values under
    ''' fixed measures and runs them through ToKalkWert.
    ''' </summary>
    Public Function ToDriveControl() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement

        Select Case Me.Typ
            Case VerbindungselementTyp.DurchgehendeWelle
                Return GetDurchgehendeWelle()
            Case VerbindungselementTyp.Wellenkupplung
                Return GetWellenkupplung()
            Case VerbindungselementTyp.Zahnradstufe
                Return GetStirnradstufe()
            Case VerbindungselementTyp.Riemenstufe
                Return GetRiemenstufe()
            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.Typ)
        End Select
    End Function

    ''' <summary>
    ''' Inertia is read with the Trägheit measure and stiffness with Drehsteifigkeit. These
    ''' must match the measures used when the file was written.
    ''' </summary>
    Private Function GetDurchgehendeWelle() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
        Dim durchgehendeWelle As V4.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle = Me
        ' Jk takes the total-system inertia and C the torsional stiffness, both as Doubles after
        ' ToKalkWert.
        Dim durchgehendeWellePlus As New DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle With {
             .Jk = durchgehendeWelle.MassenträgheitGesamtsystem.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert,
             .C = durchgehendeWelle.Verdrehsteifigkeit.ToDriveControl(Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert
             }
        Return durchgehendeWellePlus
    End Function

    ''' <summary>
    ''' Same inertia and stiffness as the continuous shaft, plus backlash S read with the Winkel
    ''' measure.
    ''' </summary>
    Private Function GetWellenkupplung() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
        Dim wellenkupplung As V4.Regelstrecke.VerbindungselementTypen.Wellenkupplung = Me
        Dim wellenkupplungPlus As New DriveControl.Regelstrecke.Verbindungselemente.Wellenkupplung With {
            .Jk = wellenkupplung.MassenträgheitGesamtsystem.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert,
            .C = wellenkupplung.Verdrehsteifigkeit.ToDriveControl(Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert,
            .S = wellenkupplung.Verdrehspiel.ToDriveControl(Einheiten.Maß.Winkel).ToKalkWert().Wert
        }
        Return wellenkupplungPlus
    End Function

    ''' <summary>
    ''' Builds the domain Zahnradstufe. Pitch diameters and the axial load point use Länge, gear
    ''' inertias use Trägheit and torsional stiffness uses Drehsteifigkeit. Helix angle and backlash
    ''' use Winkel, and the friction moment uses Kraft.
    ''' </summary>
    Private Function GetStirnradstufe() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
        Dim strinradstufe As V4.Regelstrecke.VerbindungselementTypen.Stirnradstufe = Me
        ' Efficiency alone skips ToKalkWert and is converted explicitly into WirkungsgradProzent,
        ' so ni is a percentage. If the file held 0.95 in a fractional efficiency unit, ni would
        ' become 95.
        Dim stirnradstufePlus As New DriveControl.Regelstrecke.Verbindungselemente.Zahnradstufe With {
            .d01 = strinradstufe.TeilkreisZahnrad1.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert,
            .d02 = strinradstufe.TeilkreisZahnrad2.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert,
            .J1 = strinradstufe.MassenträgheitZahnrad1.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert,
            .J2 = strinradstufe.MassenträgheitZahnrad2.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert,
            .c2 = strinradstufe.Torsionssteifigkeit.ToDriveControl(Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert,
            .Beta = strinradstufe.SchrägungswinkelVerzahnung.ToDriveControl(Einheiten.Maß.Winkel).ToKalkWert().Wert,
            .Tr = strinradstufe.Reibmoment.ToDriveControl(Einheiten.Maß.Kraft).ToKalkWert().Wert,
            .ni = Einheitensystem.Instance.Umrechnen(strinradstufe.Wirkungsgrad.ToDriveControl(Einheiten.Maß.Wirkungsgrad),
                Einheitensystem.Instance.WirkungsgradProzent,
                Einheiten.Maß.Wirkungsgrad).Wert,
            .s2 = strinradstufe.Verdrehspiel.ToDriveControl(Einheiten.Maß.Winkel).ToKalkWert().Wert,
            .X2 = strinradstufe.AxialerLastangriffspunkt.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert
        }
        Return stirnradstufePlus
    End Function

    ''' <summary>
    ''' As at the gear stage, backlash is read with Winkel. Shaft load and strand force both
    ''' use the Kraft measure, and efficiency again goes to WirkungsgradProzent.
    ''' </summary>
    Private Function GetRiemenstufe() As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
        ' The cast succeeds because ToDriveControl calls this builder only when Typ is
        ' Riemenstufe.
        Dim riemenstufe As V4.Regelstrecke.VerbindungselementTypen.Riemenstufe = Me

        ' InputFvMode takes WellenbelastungsAuswahl unchanged. Fv and FT are both converted
        ' regardless of that choice, so both must be set.
        Dim riemenstufePlus As New DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe With {
            .d01 = riemenstufe.TeilkreisRiemenrad1.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert,
            .d02 = riemenstufe.TeilkreisRiemenrad2.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert,
            .J1 = riemenstufe.MassenträgheitRiemenrad1.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert,
            .J2 = riemenstufe.MassenträgheitRiemenrad2.ToDriveControl(Einheiten.Maß.Trägheit).ToKalkWert().Wert,
            .c2 = riemenstufe.Torsionssteifigkeit.ToDriveControl(Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert,
            .InputFvMode = riemenstufe.WellenbelastungsAuswahl,
            .Fv = riemenstufe.Wellenbelastung.ToDriveControl(Einheiten.Maß.Kraft).ToKalkWert().Wert,
            .FT = riemenstufe.Trumkraft.ToDriveControl(Einheiten.Maß.Kraft).ToKalkWert().Wert,
            .Tr = riemenstufe.Reibmoment.ToDriveControl(Einheiten.Maß.Kraft).ToKalkWert().Wert,
            .ni = Einheitensystem.Instance.Umrechnen(riemenstufe.Wirkungsgrad.ToDriveControl(Einheiten.Maß.Wirkungsgrad), Einheitensystem.Instance.WirkungsgradProzent, Einheiten.Maß.Wirkungsgrad).Wert,
            .s2 = riemenstufe.Verdrehspiel.ToDriveControl(Einheiten.Maß.Winkel).ToKalkWert().Wert,
            .X2 = riemenstufe.AxialerLastangriffspunkt.ToDriveControl(Einheiten.Maß.Länge).ToKalkWert().Wert
        }
        Return riemenstufePlus
    End Function

End Class
End Namespace
