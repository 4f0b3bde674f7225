' Converts the serialized 4.1 connection elements of a controlled system into their DriveControl
' counterparts. The abstract base reports its concrete kind through Typ. ToDriveControl switches
' on that value and hands off to one private builder per kind. Each builder downcasts Me to the
' matching serialization subclass and copies every TechnischerWert into a field of a newly built
' DriveControl object. Verbindungselemente groups two such elements for the XML model.
Imports System.Xml.Serialization
Imports NORROVIO.DriveControl.Extensions

Namespace V4_1.Regelstrecke
    ''' <summary>
    ''' XmlSerializer only accepts these subclasses where a Verbindungselement is declared if they
    ''' are listed here; the concrete class is then recorded with xsi:type. A new subclass needs its
    ''' own XmlInclude, or serializing it through the base type fails.
    ''' </summary>
    <XmlInclude(GetType(VerbindungselementTypen.DurchgehendeWelle))>
    <XmlInclude(GetType(VerbindungselementTypen.Wellenkupplung))>
    <XmlInclude(GetType(VerbindungselementTypen.Stirnradstufe))>
    <XmlInclude(GetType(VerbindungselementTypen.Riemenstufe))>
    Public MustInherit Class Verbindungselement
        Inherits EntityBase

        ''' <summary>
        ''' XmlSerializer skips read-only properties, so Typ is never written to XML. Each subclass
        ''' fixes it with an initializer, and it must match the class, because the builder chosen
        ''' from it downcasts Me to one specific type.
        ''' </summary>
        Public MustOverride ReadOnly Property Typ As VerbindungselementTyp

        ''' <summary>
        ''' Builds a new DriveControl object on every call. Example: a Stirnradstufe reports
        ''' Zahnradstufe, so GetStirnradstufe runs. Any Typ value without a case throws
        ''' UnhandledEnumValueException instead of returning Nothing.
        ''' </summary>
        Public Function ToDriveControl() As NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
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

        Private Function GetDurchgehendeWelle() As NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            ' This implicit downcast throws InvalidCastException at runtime if a subclass reports
            ' a Typ that belongs to another class.
            Dim derNorrovio As NORROVIO.Serialization.V4_1.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle = Me
            ' Each value is first tagged with its quantity through ToDriveControl(Maß), then
            ' passed through ToKalkWert, and only its bare Wert is stored on the DriveControl
            ' object.
            Return New NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle With {
                .Jk = derNorrovio.MassenträgheitGesamtsystem.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Trägheit).ToKalkWert().Wert,
                .C = derNorrovio.Verdrehsteifigkeit.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert
            }
        End Function

        Private Function GetWellenkupplung() As NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            Dim derNorrovio As NORROVIO.Serialization.V4_1.Regelstrecke.VerbindungselementTypen.Wellenkupplung = Me
            ' Same mapping as for the continuous shaft, plus the backlash Verdrehspiel carried
            ' into S.
            Return New NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Wellenkupplung With {
                .Jk = derNorrovio.MassenträgheitGesamtsystem.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Trägheit).ToKalkWert().Wert,
                .C = derNorrovio.Verdrehsteifigkeit.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert,
                .S = derNorrovio.Verdrehspiel.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Verdrehspiel).ToKalkWert().Wert
            }
        End Function

        ''' <summary>
        ''' The serialization class Stirnradstufe maps onto the DriveControl class Zahnradstufe,
        ''' which is also the matching enum member.
        ''' </summary>
        Private Function GetStirnradstufe() As NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            Dim derNorrovio As NORROVIO.Serialization.V4_1.Regelstrecke.VerbindungselementTypen.Stirnradstufe = Me
            Return New NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Zahnradstufe With {
                .d01 = derNorrovio.TeilkreisZahnrad1.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Länge).ToKalkWert().Wert,
                .d02 = derNorrovio.TeilkreisZahnrad2.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Länge).ToKalkWert().Wert,
                .J1 = derNorrovio.MassenträgheitZahnrad1.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Trägheit).ToKalkWert().Wert,
                .J2 = derNorrovio.MassenträgheitZahnrad2.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Trägheit).ToKalkWert().Wert,
                .c2 = derNorrovio.Torsionssteifigkeit.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert,
                .Beta = derNorrovio.SchrägungswinkelVerzahnung.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Winkel).ToKalkWert().Wert,
                .Tr = derNorrovio.Reibmoment.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Drehmoment).ToKalkWert().Wert,
                .ni = NORROVIO.DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(derNorrovio.Wirkungsgrad.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad), NORROVIO.DriveControl.Einheiten.Einheitensystem.Instance.WirkungsgradProzent, NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad).Wert,
                .s2 = derNorrovio.Verdrehspiel.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Verdrehspiel).ToKalkWert().Wert,
                .X2 = derNorrovio.AxialerLastangriffspunkt.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Länge).ToKalkWert().Wert
            }
        End Function

        ''' <summary>
        ''' The belt stage reuses the gear-stage mapping and adds belt-specific forces.
        ''' WellenbelastungsAuswahl is copied unchanged into InputFvMode as a selection, while both
        ''' Fv and FT are still converted and stored whatever that selection says.
        ''' </summary>
        Private Function GetRiemenstufe() As NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement
            Dim derNorrovio As NORROVIO.Serialization.V4_1.Regelstrecke.VerbindungselementTypen.Riemenstufe = Me
            Return New NORROVIO.DriveControl.Regelstrecke.Verbindungselemente.Riemenstufe With {
                .d01 = derNorrovio.TeilkreisRiemenrad1.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Länge).ToKalkWert().Wert,
                .d02 = derNorrovio.TeilkreisRiemenrad2.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Länge).ToKalkWert().Wert,
                .J1 = derNorrovio.MassenträgheitRiemenrad1.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Trägheit).ToKalkWert().Wert,
                .J2 = derNorrovio.MassenträgheitRiemenrad2.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Trägheit).ToKalkWert().Wert,
                .c2 = derNorrovio.Torsionssteifigkeit.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Drehsteifigkeit).ToKalkWert().Wert,
                .InputFvMode = derNorrovio.WellenbelastungsAuswahl,
                .Fv = derNorrovio.Wellenbelastung.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Kraft).ToKalkWert().Wert,
                .FT = derNorrovio.Trumkraft.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Kraft).ToKalkWert().Wert,
                .Tr = derNorrovio.Reibmoment.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Drehmoment).ToKalkWert().Wert,
                .ni = NORROVIO.DriveControl.Einheiten.Einheitensystem.Instance.Umrechnen(derNorrovio.Wirkungsgrad.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad), NORROVIO.DriveControl.Einheiten.Einheitensystem.Instance.WirkungsgradProzent, NORROVIO.DriveControl.Einheiten.Maß.Wirkungsgrad).Wert,
                .s2 = derNorrovio.Verdrehspiel.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Verdrehspiel).ToKalkWert().Wert,
                .X2 = derNorrovio.AxialerLastangriffspunkt.ToDriveControl(NORROVIO.DriveControl.Einheiten.Maß.Länge).ToKalkWert().Wert
            }
        End Function

    End Class

    ''' <summary>
    ''' Holds the two connection slots of a drive train. Each slot is typed as the abstract base, so
    ''' the XmlInclude list decides which concrete classes can occupy it.
    ''' </summary>
    Public Class Verbindungselemente
        Inherits EntityBase

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor; both slots stay Nothing until
        ''' they are set or deserialized.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(motorGetriebe As Verbindungselement, getriebeLast As Verbindungselement)
            Me.MotorGetriebe = motorGetriebe
            Me.GetriebeLast = getriebeLast
        End Sub

        Public Property MotorGetriebe As Verbindungselement
        Public Property GetriebeLast As Verbindungselement

    End Class

End Namespace
