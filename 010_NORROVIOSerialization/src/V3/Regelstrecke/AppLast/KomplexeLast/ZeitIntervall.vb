' Base of the V3 time intervals, which converts each of them to V4 in a fixed order. ToV4 first
' asks the subclass for its V4 object. It then copies the description, profile type, start and end
' speeds, MitRuck, the three selection flags, extra data, Ruck input type, time and distance onto
' that object. Subclasses provide only the object, the extra data and the Ruck input type, through
' the three abstract members.
Imports NORROVIO.Serialization.Extensions

Namespace V3.Regelstrecke.AppLast.KomplexeLast

    ''' <summary>
    ''' These XmlInclude attributes let XmlSerializer write and read EinzelSegment and Bewegung
    ''' wherever a ZeitIntervall is declared; a new subclass needs its own attribute here.
    ''' </summary>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.KomplexeLast.EinzelSegment.EinzelSegment))>
    <Xml.Serialization.XmlInclude(GetType(NORROVIO.Serialization.V3.Regelstrecke.AppLast.KomplexeLast.Bewegung.Bewegung))>
    Public MustInherit Class ZeitIntervall


        Public Property Beschreibung As String

        Public Property ProfileType As NORROVIO.Serialization.V3.Regelstrecke.Mappings.ProfileType_ID

#Region "Profil"
        Public Property StartGeschwindigkeit As TechnischerWert
        Public Property EndGeschwindigkeit As TechnischerWert

        Public Property MitRuck As Boolean
        Public Property MitBeschlRegel As Boolean
#End Region
#Region "Weg/Zeit/Geschw/EingabeTyp"
        Public Property InputType As NORROVIO.Serialization.V3.Regelstrecke.Mappings.InputType_ID
        Public Property Zeit As TechnischerWert
        Public Property Weg As TechnischerWert

#End Region

        Public Function ToV4() As NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zeitintervall
            ' GetV4Instance has to run first, because the shared fields below are assigned onto
            ' the object it returns. Any field that it sets and that is also set below ends up
            ' with the value written here.
            Dim intervall As NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zeitintervall = GetV4Instance()
            With intervall
                .Beschreibung = Me.Beschreibung
                .Profiltyp = Me.ProfileType
                .StartGeschwindigkeit = Me.StartGeschwindigkeit.ToV4
                .EndGeschwindigkeit = Me.EndGeschwindigkeit.ToV4
                .MitRuck = Me.MitRuck
                ' All three selection flags come from the single InputType value.
                .AuswahlZeit = Me.InputType.AuswahlZeit
                .AuswahlWeg = Me.InputType.AuswahlWeg
                .AuswahlGeschwindigkeit = Me.InputType.AuswahlGeschwindigkeit

                ' The list from GetZusatzDaten replaces any Zusatzdaten already on the object.
                .Zusatzdaten = Me.GetZusatzDaten
                .RuckEingabetyp = Me.RuckEingabeTyp

                .Zeit = Me.Zeit.ToV4
                .Weg = Me.Weg.ToV4
            End With
            Return intervall
        End Function

        ''' <summary>
        ''' Must return a new V4 object of the matching subtype, with its own fields filled.
        ''' </summary>
        Protected MustOverride Function GetV4Instance() As NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zeitintervall

        Protected MustOverride Function GetZusatzDaten() As List(Of NORROVIO.Serialization.V4.Regelstrecke.LastObjekte.KomplexeLast.Zusatzdaten)

        Protected MustOverride ReadOnly Property RuckEingabeTyp As NORROVIO.Serialization.V3.Regelstrecke.Mappings.RuckInputType_ID

    End Class

End Namespace
