' Defines the three conveyor-belt load records of the V4 format (application data, load, and load
' balancing), each under an explicit XML type name. Each class reports a fixed LastTyp and
' converts itself into its V4_1 counterpart through ToV4_1. Each TechnischerWert field is
' converted by its own ToV4_1 call. Fields that V4 does not have are filled with fixed values.
Imports System.Xml.Serialization
Imports NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.Förderband

Namespace V4.Regelstrecke.LastObjekte.Förderband
    ''' <summary>
    ''' XmlType makes the serializer write and expect the prefixed name instead of the bare class
    ''' name, so stored V4 files must use this exact name.
    ''' </summary>
    <XmlType("Förderband.Applikation")>
    Public Class Applikation
        Inherits LastObjekt

        ''' <summary>
        ''' Each subclass overrides LastTyp with a constant, so the kind of load follows from the
        ''' concrete type alone and cannot be set from XML.
        ''' </summary>
        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Applikationsdaten
            End Get
        End Property

        Public Property AxialerLastangriffspunkt As TechnischerWert
        Public Property DurchmesserTrommel As TechnischerWert
        Public Property MassenträgheitTrommel As TechnischerWert
        Public Property MassenträgheitAnbauteile As TechnischerWert
        Public Property Vorspannkraft As TechnischerWert
        Public Property Neigung As TechnischerWert
        Public Property MasseBand As TechnischerWert
        Public Property DurchmesserSpannrolle As TechnischerWert
        Public Property MassenträgheitSpannrolle As TechnischerWert
        Public Property Reibung As TechnischerWert
        Public Property Wirkungsgrad As TechnischerWert

        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            ' Every TechnischerWert property is dereferenced without a check, so all eleven must
            ' be set (for example by deserialization) before calling this, or a
            ' NullReferenceException is thrown.
            Return New V4_1.Regelstrecke.LastObjekte.Förderband.Applikation With {
                .Riementyp = DriveControl.Regelstrecke.Last.Einstellungen.Riementyp.GlatterRiemen, 'V4 unterstützt keine anderen Riementypen
                .AxialerLastangriffspunkt = AxialerLastangriffspunkt.ToV4_1,
                .DurchmesserTrommel = DurchmesserTrommel.ToV4_1,
                .MassenträgheitTrommel = MassenträgheitTrommel.ToV4_1,
                .MassenträgheitAnbauteile = MassenträgheitAnbauteile.ToV4_1,
                .Vorspannkraft = Vorspannkraft.ToV4_1,
                .Neigung = Neigung.ToV4_1,
                .MasseBand = MasseBand.ToV4_1,
                .DurchmesserSpannrolle = DurchmesserSpannrolle.ToV4_1,
                .MassenträgheitSpannrolle = MassenträgheitSpannrolle.ToV4_1,
                .Rillenwinkel = New V4_1.Regelstrecke.TechnischerWert With {.EinheitenID = 2}, 'Grad
                .Reibung = Reibung.ToV4_1,
                .Wirkungsgrad = Wirkungsgrad.ToV4_1
            }
        End Function
    End Class

    <XmlType("Förderband.Last")>
    Public Class Last
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Last
            End Get
        End Property

        Public Property Masse As TechnischerWert
        Public Property ZusätzlicheProzesskraft As TechnischerWert

        ''' <summary>
        ''' Both properties must be non-Nothing, because each is converted by calling ToV4_1 on it
        ''' directly.
        ''' </summary>
        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            Return New V4_1.Regelstrecke.LastObjekte.Förderband.Last With {
                .Masse = Masse.ToV4_1,
                .ZusätzlicheProzesskraft = ZusätzlicheProzesskraft.ToV4_1
            }
        End Function
    End Class

    <XmlType("Förderband.Lastausgleich")>
    Public Class Lastausgleich
        Inherits LastObjekt

        Public Overrides ReadOnly Property LastTyp As LastTyp
            Get
                Return LastTyp.Lastausgleich
            End Get
        End Property

        Public Property Ausgleichsmasse As TechnischerWert

        ''' <summary>
        ''' Ausgleichsmasse must be set, since its ToV4_1 is called without a check.
        ''' </summary>
        Public Overrides Function ToV4_1() As V4_1.Regelstrecke.LastObjekt
            Return New V4_1.Regelstrecke.LastObjekte.Förderband.Lastausgleich With {
                .Ausgleichsmasse = Ausgleichsmasse.ToV4_1
            }
        End Function
    End Class
End Namespace
